' Wraps frmInputBox in prompt helpers that create the form, configure it through SetupForm, show
' it as a dialog, and copy its text out only when IsOK is True. Each helper clears sReturnText
' first, so a cancelled prompt yields an empty string. Around the dialog, a wait cursor is
' switched to the default pointer and restored afterwards. A long-running caller therefore keeps
' its busy cursor, while the user sees a normal pointer while typing.
Namespace QUAVABEX
Friend Module modInbox
    'Return True if user clicked OK, return False if Cancel button
    Public Function InBoxNew(ByVal sCaption As String, ByVal sMessage As String, ByVal sDefault As String, ByVal lMaxLength As Integer, ByRef sReturnText As String, Optional ByRef uParentForm As System.Windows.Forms.Form = Nothing, Optional ByVal bCenterScreen As Boolean = False) As Boolean
        On Error Resume Next
        sReturnText = ""

        Using uInput As New frmInputBox()
            With uInput
                .SetupForm(sCaption, sMessage, sDefault, lMaxLength, False, False)
                If bCenterScreen Then
                    .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                End If
                Dim oCursor As System.Windows.Forms.Cursor
                oCursor = System.Windows.Forms.Cursor.Current
                Dim bWait As Boolean
                ' Cursor.Current may be Nothing, so it is checked before the comparison. Only a
                ' wait cursor is remembered and restored; any other cursor stays as Default after
                ' the dialog.
                If Not (oCursor Is Nothing) Then
                    If oCursor.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
                        bWait = True
                    End If
                End If
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                If uParentForm Is Nothing Then
                    .ShowDialog()
                Else
                    .ShowDialog(uParentForm)
                End If
                ' IsOK decides both the return value and whether InputText is copied; cancelling
                ' leaves sReturnText as the empty string set at entry.
                InBoxNew = .IsOK
                If InBoxNew Then
                    sReturnText = .InputText
                End If
                .Close()
                If bWait Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                End If
            End With
        End Using

    End Function
    'Return True if user clicked OK, return False if Cancel button
    Public Function InBoxAlphaNum(ByVal sCaption As String, ByVal sMessage As String, ByVal sDefault As String, ByVal lMaxLength As Integer, ByRef sReturnText As String) As Boolean
        On Error Resume Next
        sReturnText = ""
        Using uInput As New frmInputBox()
            With uInput
                ' Same flow as InBoxNew but without the owner or centring options. Only the sixth
                ' SetupForm argument differs: True here, False in InBoxNew.
                .SetupForm(sCaption, sMessage, sDefault, lMaxLength, False, True)
                Dim oCursor As System.Windows.Forms.Cursor
                oCursor = System.Windows.Forms.Cursor.Current
                Dim bWait As Boolean
                If Not (oCursor Is Nothing) Then
                    If oCursor.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
                        bWait = True
                    End If
                End If
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                .ShowDialog()
                InBoxAlphaNum = .IsOK
                If InBoxAlphaNum Then
                    sReturnText = .InputText
                End If
                .Close()
                If bWait Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                End If
            End With
        End Using

    End Function

    ''' <summary>
    ''' Password prompt with an empty caption, delegating to InBoxPassword2.
    ''' </summary>
    Public Function InBoxPassword(ByVal sMessage As String, ByRef sReturnText As String) As Boolean
        On Error Resume Next
        InBoxPassword = InBoxPassword2("", sMessage, sReturnText)

    End Function
    Public Function InBoxPassword2(ByVal sCaption As String, ByVal sMessage As String, ByRef sReturnText As String) As Boolean
        On Error Resume Next
        sReturnText = ""
        Using uInput As New frmInputBox()
            With uInput
                ' Password prompts use no default text, a fixed maximum length of 100, and True as
                ' the fifth SetupForm argument, where the other helpers pass False.
                .SetupForm(sCaption, sMessage, "", 100, True)
                Dim oCursor As System.Windows.Forms.Cursor
                oCursor = System.Windows.Forms.Cursor.Current
                Dim bWait As Boolean
                If Not (oCursor Is Nothing) Then
                    If oCursor.Equals(System.Windows.Forms.Cursors.WaitCursor) Then
                        bWait = True
                    End If
                End If
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                .ShowDialog()
                InBoxPassword2 = .IsOK
                If InBoxPassword2 Then
                    sReturnText = .InputText
                End If
                .Close()
                If bWait Then
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                End If
            End With
        End Using

    End Function

End Module
End Namespace
