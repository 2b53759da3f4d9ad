' Wraps the frmMsg dialog in modal helpers that each build a new form, configure it, show it over
' the given parent and dispose of it at End Using. Every helper calls SetupForm first, then
' applies its button set if it has one, warning colours, small size, hidden copy button and
' TopMost as requested, then resets the cursor, calls ShowDialog and closes the form. The
' functions read the form's YesClicked and NoClicked flags after Close but still inside the Using
' block. Any exception is swallowed, so a failing call shows nothing and a function returns its
' default, False or 0.
Option Explicit On

Namespace QUAVABEX


Module modMsgBox
    ''' <summary>
    ''' Plain message with no result; SetupForm's third argument is always False here, and
    ''' ShowDialog blocks until the user closes the form.
    ''' </summary>
    Public Sub ShowMsgBox(uParentForm As Form, sMsg As String, Optional sTitle As String = Nothing, Optional TopMost As Boolean = False, 
                          Optional bRemoveCopyMessageButton As Boolean = False)
        Try
            Using uForm As New frmMsg()

                uForm.SetupForm(sMsg, sTitle, False)

                If bRemoveCopyMessageButton Then
                    uForm.SetupHideCopyMessageButton()
                End If

                If TopMost Then
                    uForm.TopMost = True
                End If

                ' Sets the pointer back to the default arrow before the modal dialog appears, so
                ' any wait cursor the caller set does not stay over it.
                Windows.Forms.Cursor.Current = Cursors.Default
                uForm.ShowDialog(uParentForm)
                uForm.Close()

            End Using
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Same as ShowMsgBox but calls SetupSmallFormSize after SetupForm has been given the message
    ''' and title.
    ''' </summary>
    Public Sub ShowMsgBoxSmall(uParentForm As Form, sMsg As String, Optional sTitle As String = Nothing, Optional TopMost As Boolean = False, 
                          Optional bRemoveCopyMessageButton As Boolean = False)
        Try
            Using uForm As New frmMsg()

                uForm.SetupForm(sMsg, sTitle, False)
                uForm.SetupSmallFormSize()

                If bRemoveCopyMessageButton Then
                    uForm.SetupHideCopyMessageButton()
                End If

                If TopMost Then
                    uForm.TopMost = True
                End If

                Windows.Forms.Cursor.Current = Cursors.Default
                uForm.ShowDialog(uParentForm)
                uForm.Close()

            End Using
        Catch
        End Try
    End Sub



    ''' <summary>
    ''' Returns True only when YesClicked is set once the dialog closes; bDefaultNoButton goes
    ''' straight to SetupYesNoButtons, and unlike the small variant there is no TopMost option.
    ''' </summary>
    Public Function ShowMsgBoxYesNo(uParentForm As Form, sMsg As String, Optional sTitle As String = Nothing, 
                                    Optional bDefaultNoButton As Boolean = False, Optional bSetWarningColors As Boolean = False, Optional bRemoveCopyMessageButton As Boolean = False) As Boolean
        Try
            Using uForm As New frmMsg()

                uForm.SetupForm(sMsg, sTitle, False)
                uForm.SetupYesNoButtons(bDefaultNoButton)
                If bSetWarningColors Then uForm.SetupWarningColors()

                If bRemoveCopyMessageButton Then
                    uForm.SetupHideCopyMessageButton()
                End If

                Windows.Forms.Cursor.Current = Cursors.Default
                uForm.ShowDialog(uParentForm)
                uForm.Close()
                ' Read before End Using disposes the form; moving this below the block would read
                ' from a disposed form.
                ShowMsgBoxYesNo = uForm.YesClicked

            End Using
        Catch
        End Try
    End Function
    ''' <summary>
    ''' The only helper that forwards its own value, excludeDateStamp, as SetupForm's third
    ''' argument; every other helper passes False.
    ''' </summary>
    Public Function ShowMsgBoxYesNoSmall(uParentForm As Form, sMsg As String, Optional sTitle As String = Nothing,
                                    Optional bDefaultNoButton As Boolean = False, Optional bSetWarningColors As Boolean = False, Optional bRemoveCopyMessageButton As Boolean = False, Optional TopMost As Boolean = False, Optional excludeDateStamp As Boolean = False) As Boolean
        Try
            Using uForm As New frmMsg()

                uForm.SetupForm(sMsg, sTitle, excludeDateStamp)
                uForm.SetupYesNoButtons(bDefaultNoButton)
                If bSetWarningColors Then uForm.SetupWarningColors()
                uForm.SetupSmallFormSize()

                If bRemoveCopyMessageButton Then
                    uForm.SetupHideCopyMessageButton()
                End If
                If TopMost Then
                    uForm.TopMost = True
                End If

                Windows.Forms.Cursor.Current = Cursors.Default
                uForm.ShowDialog(uParentForm)
                uForm.Close()
                ShowMsgBoxYesNoSmall = uForm.YesClicked

            End Using
        Catch

        End Try
    End Function
    ''' <summary>
    ''' Returns 1 for Yes and -1 for No. It returns 0 when neither YesClicked nor NoClicked is set,
    ''' because that is the Integer result's starting value, and this covers any other way out of
    ''' the dialog and any caught exception.
    ''' </summary>
    Public Function ShowMsgBoxYesNoCancelSmall(uParentForm As Form, sMsg As String, Optional sTitle As String = Nothing,
                                    Optional bDefaultNoButton As Boolean = False, Optional bSetWarningColors As Boolean = False, Optional bRemoveCopyMessageButton As Boolean = False, Optional TopMost As Boolean = False) As Integer
        Try
            Using uForm As New frmMsg()

                uForm.SetupForm(sMsg, sTitle, False)
                uForm.SetupYesNoCancelButtons(bDefaultNoButton)
                If bSetWarningColors Then uForm.SetupWarningColors()
                uForm.SetupSmallFormSize()

                If bRemoveCopyMessageButton Then
                    uForm.SetupHideCopyMessageButton()
                End If
                If TopMost Then
                    uForm.TopMost = True
                End If

                Windows.Forms.Cursor.Current = Cursors.Default
                uForm.ShowDialog(uParentForm)
                uForm.Close()
                ' Yes is tested first, so if both flags were set the result would be 1.
                If uForm.YesClicked Then
                    ShowMsgBoxYesNoCancelSmall = 1
                ElseIf uForm.NoClicked Then
                    ShowMsgBoxYesNoCancelSmall = -1
                End If

            End Using
        Catch

        End Try
    End Function

    ''' <summary>
    ''' Returns the form's YesClicked flag as the OK result; bDefaultCancelButton is passed to
    ''' SetupOkCancelButtons.
    ''' </summary>
    Public Function ShowMsgBoxOkCancel(uParentForm As Form, sMsg As String, Optional sTitle As String = Nothing, Optional bDefaultCancelButton As Boolean = False, Optional bSetWarningColors As Boolean = False, Optional bRemoveCopyMessageButton As Boolean = False) As Boolean
        Try
            Using uForm As New frmMsg()

                uForm.SetupForm(sMsg, sTitle, False)
                uForm.SetupOkCancelButtons(bDefaultCancelButton)
                If bSetWarningColors Then uForm.SetupWarningColors()

                If bRemoveCopyMessageButton Then
                    uForm.SetupHideCopyMessageButton()
                End If

                Windows.Forms.Cursor.Current = Cursors.Default
                uForm.ShowDialog(uParentForm)
                uForm.Close()
                ShowMsgBoxOkCancel = uForm.YesClicked
            End Using
        Catch
        End Try

    End Function
    ''' <summary>
    ''' Small OK/Cancel variant; unlike the other small helpers it has no TopMost option.
    ''' </summary>
    Public Function ShowMsgBoxOkCancelSmall(uParentForm As Form, sMsg As String, Optional sTitle As String = Nothing, Optional bDefaultCancelButton As Boolean = False, Optional bSetWarningColors As Boolean = False, Optional bRemoveCopyMessageButton As Boolean = False) As Boolean
        Try
            Using uForm As New frmMsg()

                uForm.SetupForm(sMsg, sTitle, False)
                uForm.SetupOkCancelButtons(bDefaultCancelButton)
                If bSetWarningColors Then uForm.SetupWarningColors()
                uForm.SetupSmallFormSize()
                If bRemoveCopyMessageButton Then
                    uForm.SetupHideCopyMessageButton()
                End If
                Windows.Forms.Cursor.Current = Cursors.Default
                uForm.ShowDialog(uParentForm)
                uForm.Close()
                ShowMsgBoxOkCancelSmall = uForm.YesClicked
            End Using
        Catch
        End Try

    End Function

End Module
End Namespace
