' Uppercases a name-style text box as the user types: when AutoCap is on and the caret sits at the
' end with nothing selected, the first character and any character typed right after a space are
' capitalized.
Namespace QUAVABEX
Public Class TextBoxEx : Inherits TextBox

    Public Property AutoCap As Boolean

    Private Sub Me_TextChanged(sender As Object, e As System.EventArgs) Handles Me.TextChanged
        'PURPOSE: autocap (used with name fields)
        Try

            'capitalize after a space has been typed (but not when phrases get selected by the user)
            If Me.AutoCap Then
                If Me.Text.Length > 0 Then

                    If Me.SelectionLength = 0 AndAlso Me.Text.Length = Me.SelectionStart Then
                        Dim iSel As Integer = Me.Text.Length
                        If iSel = 1 Then
                            Me.Text = Me.Text.ToUpper
                            Me.SelectionStart = iSel
                        Else

                            ' Length is at least 2 here, so this is the character before the last;
                            ' for "john s", index 4 is " ", so "s" becomes "S".
                            If Me.Text.Substring(Me.Text.Length - 2, 1) = " " Then
                                Dim sOriginal As String = Me.Text.Substring(Me.Text.Length - 1, 1)
                                Dim sCap As String = sOriginal.ToUpper
                                ' Assigning Text raises TextChanged again, and this comparison
                                ' stops that re-entry from rewriting a letter that is already
                                ' uppercase.
                                If sCap <> sOriginal Then
                                    Me.Text = Me.Text.Substring(0, Me.Text.Length - 1) & sCap
                                    ' Setting Text moves the caret, so it is put back at the end.
                                    Me.SelectionStart = iSel
                                End If
                            End If
                        End If

                    End If
                End If
            End If
        Catch

        End Try

    End Sub

End Class
End Namespace
