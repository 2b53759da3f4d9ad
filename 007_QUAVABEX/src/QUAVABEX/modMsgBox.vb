' Wraps the frmMsg dialog in one-call helpers for messages, Yes/No, Yes/No/Cancel and OK/Cancel
' prompts, each in a normal and a small size. Every helper runs the same order of steps:
' SetupForm, button setup, optional warning colours, small size, copy-button hiding and TopMost.
' It then resets the cursor, shows the dialog modally, closes it and reads the result. Each helper
' reads its result inside the Using block, before the form is disposed. An empty Catch swallows
' any exception, so the Boolean helpers then return False and the Yes/No/Cancel helper returns 0.
Option Strict On
Option Explicit On

Imports System.Windows.Forms


Namespace QUAVABEX
Friend Module modMsgBox
    ''' <summary>
    ''' Shows a message that returns nothing. sTitle left as Nothing is passed on to SetupForm
    ''' unchanged.
    ''' </summary>
    Public Sub ShowMsgBox(ByVal uParentForm As Form, ByVal sMsg As String, Optional ByVal sTitle As String = Nothing, Optional ByVal TopMost As Boolean = False, Optional ByVal bRemoveCopyMessageButton As Boolean = False)

        Try

            Using uMsgBox As New frmMsg
                uMsgBox.SetupForm(sMsg, sTitle)
                If bRemoveCopyMessageButton = True Then uMsgBox.SetupHideCopyMessageButton()
                If TopMost Then uMsgBox.TopMost = True
                ' Cursor.Current is reset so that a wait cursor set by the caller is not left over
                ' the modal dialog.
                System.Windows.Forms.Cursor.Current = Cursors.Default
                ' ShowDialog blocks until the user dismisses the dialog, with uParentForm as its
                ' owner.
                uMsgBox.ShowDialog(uParentForm)
                uMsgBox.Close()
            End Using

        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as ShowMsgBox, with SetupSmallFormSize called after SetupForm.
    ''' </summary>
    Public Sub ShowMsgBoxSmall(ByVal uParentForm As Form, ByVal sMsg As String, Optional ByVal sTitle As String = Nothing, Optional ByVal TopMost As Boolean = False, Optional ByVal bRemoveCopyMessageButton As Boolean = False)
        'pcs 26567 ShowMsgBoxSmall is in accdefsds.vb

        Try

            Using uMsgBox As New frmMsg
                uMsgBox.SetupForm(sMsg, sTitle)
                uMsgBox.SetupSmallFormSize()
                If bRemoveCopyMessageButton = True Then uMsgBox.SetupHideCopyMessageButton()
                If TopMost Then uMsgBox.TopMost = True
                System.Windows.Forms.Cursor.Current = Cursors.Default
                uMsgBox.ShowDialog(uParentForm)
                uMsgBox.Close()
            End Using

        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when frmMsg reports YesClicked. Dismissing it any other way, or an
    ''' exception, gives False. This variant has no TopMost option.
    ''' </summary>
    Public Function ShowMsgBoxYesNo(ByVal uParentForm As Form, ByVal sMsg As String, Optional ByVal sTitle As String = Nothing, Optional ByVal bDefaultNoButton As Boolean = False, Optional ByVal bSetWarningColors As Boolean = False, Optional ByVal bRemoveCopyMessageButton As Boolean = False) As Boolean
        'Returns whether Yes was clicked or No was clicked (true or false)

        Dim bTrueIfYesClicked As Boolean

        Try

            Using uMsgBox As New frmMsg
                uMsgBox.SetupForm(sMsg, sTitle)
                uMsgBox.SetupYesNoButtons(bDefaultNoButton)
                If bSetWarningColors Then uMsgBox.SetupWarningColors()
                If bRemoveCopyMessageButton = True Then uMsgBox.SetupHideCopyMessageButton()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                uMsgBox.ShowDialog(uParentForm)
                uMsgBox.Close()
                ' The flag is read after Close but still inside Using, while the form object has
                ' not yet been disposed.
                bTrueIfYesClicked = uMsgBox.YesClicked
            End Using

        Catch
        End Try

        ' Stays False, the default, if an exception is raised before the flag is read.
        Return bTrueIfYesClicked

    End Function

    ''' <summary>
    ''' Small Yes/No variant. Unlike ShowMsgBoxYesNo, it also takes a TopMost option.
    ''' </summary>
    Public Function ShowMsgBoxYesNoSmall(ByVal uParentForm As Form, ByVal sMsg As String, Optional ByVal sTitle As String = Nothing, Optional ByVal bDefaultNoButton As Boolean = False, Optional ByVal bSetWarningColors As Boolean = False, Optional ByVal bRemoveCopyMessageButton As Boolean = False, Optional ByVal TopMost As Boolean = False) As Boolean
        'Returns whether Yes was clicked or No was clicked (true or false)

        Dim bTrueIfYesClicked As Boolean

        Try

            Using uMsgBox As New frmMsg
                uMsgBox.SetupForm(sMsg, sTitle)
                uMsgBox.SetupYesNoButtons(bDefaultNoButton)
                If bSetWarningColors Then uMsgBox.SetupWarningColors()
                uMsgBox.SetupSmallFormSize()
                If bRemoveCopyMessageButton = True Then uMsgBox.SetupHideCopyMessageButton()
                If TopMost Then uMsgBox.TopMost = True
                System.Windows.Forms.Cursor.Current = Cursors.Default
                uMsgBox.ShowDialog(uParentForm)
                uMsgBox.Close()
                bTrueIfYesClicked = uMsgBox.YesClicked
            End Using

        Catch
        End Try

        Return bTrueIfYesClicked

    End Function

    ''' <summary>
    ''' The warning colours are applied before the small size, the same order as the other small
    ''' helpers.
    ''' </summary>
    Public Function ShowMsgBoxYesNoCancelSmall(ByVal uParentForm As Form, ByVal sMsg As String, Optional ByVal sTitle As String = Nothing, Optional ByVal bDefaultNoButton As Boolean = False, Optional ByVal bSetWarningColors As Boolean = False, Optional ByVal bRemoveCopyMessageButton As Boolean = False, Optional ByVal TopMost As Boolean = False) As Integer
        'Returns:   1 if Yes was clicked
        '          -1 if No was clicked
        '           0 if Cancel was clicked
        'NOTE: If a Yes/No/Cancel dialog will ever be non-Small, then you will want
        '      to create a ShowMsgBoxYesNoCancel function.
        Dim iTrueIfYesClicked_iFalseIfNoClicked_0IfCancelClicked As Integer

        Try

            Using uMsgBox As New frmMsg
                uMsgBox.SetupForm(sMsg, sTitle)
                uMsgBox.SetupYesNoCancelButtons(bDefaultNoButton)
                If bSetWarningColors Then uMsgBox.SetupWarningColors()
                uMsgBox.SetupSmallFormSize()
                If bRemoveCopyMessageButton = True Then uMsgBox.SetupHideCopyMessageButton()
                If TopMost Then uMsgBox.TopMost = True
                System.Windows.Forms.Cursor.Current = Cursors.Default
                uMsgBox.ShowDialog(uParentForm)
                uMsgBox.Close()

                ' Yes is tested first, so it wins if both flags were set. When neither flag is
                ' set, for example after Cancel or an exception, the value stays at its default of
                ' 0.
                If uMsgBox.YesClicked Then
                    iTrueIfYesClicked_iFalseIfNoClicked_0IfCancelClicked = 1
                ElseIf uMsgBox.NoClicked Then
                    iTrueIfYesClicked_iFalseIfNoClicked_0IfCancelClicked = -1
                End If
            End Using

        Catch
        End Try

        Return iTrueIfYesClicked_iFalseIfNoClicked_0IfCancelClicked

    End Function

    ''' <summary>
    ''' OK/Cancel dialogs report OK through YesClicked, so there is no separate OK flag to read.
    ''' </summary>
    Public Function ShowMsgBoxOkCancel(ByVal uParentForm As Form, ByVal sMsg As String, Optional ByVal sTitle As String = Nothing, Optional ByVal bDefaultCancelButton As Boolean = False, Optional ByVal bSetWarningColors As Boolean = False, Optional ByVal bRemoveCopyMessageButton As Boolean = False) As Boolean
        'Returns whether OK was clicked or Cancel was clicked (true or false)

        Dim bTrueIfOKClicked As Boolean

        Try

            Using uMsgBox As New frmMsg
                uMsgBox.SetupForm(sMsg, sTitle)
                uMsgBox.SetupOkCancelButtons(bDefaultCancelButton)
                If bSetWarningColors Then uMsgBox.SetupWarningColors()
                If bRemoveCopyMessageButton = True Then uMsgBox.SetupHideCopyMessageButton()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                uMsgBox.ShowDialog(uParentForm)
                uMsgBox.Close()
                ' YesClicked being True here means the OK button was clicked.
                bTrueIfOKClicked = uMsgBox.YesClicked
            End Using

        Catch
        End Try

        Return bTrueIfOKClicked

    End Function

    ''' <summary>
    ''' Small OK/Cancel variant. It returns False on Cancel, on any other close and on an exception.
    ''' </summary>
    Public Function ShowMsgBoxOkCancelSmall(ByVal uParentForm As Form, ByVal sMsg As String, Optional ByVal sTitle As String = Nothing, Optional ByVal bDefaultCancelButton As Boolean = False, Optional ByVal bSetWarningColors As Boolean = False, Optional ByVal bRemoveCopyMessageButton As Boolean = False) As Boolean
        'Returns whether OK was clicked or Cancel was clicked (true or false)

        Dim bTrueIfOKClicked As Boolean

        Try

            Using uMsgBox As New frmMsg
                uMsgBox.SetupForm(sMsg, sTitle)
                uMsgBox.SetupOkCancelButtons(bDefaultCancelButton)
                If bSetWarningColors Then uMsgBox.SetupWarningColors()
                uMsgBox.SetupSmallFormSize()
                If bRemoveCopyMessageButton = True Then uMsgBox.SetupHideCopyMessageButton()
                System.Windows.Forms.Cursor.Current = Cursors.Default
                uMsgBox.ShowDialog(uParentForm)
                uMsgBox.Close()
                bTrueIfOKClicked = uMsgBox.YesClicked
            End Using

        Catch
        End Try

        Return bTrueIfOKClicked

    End Function

End Module
End Namespace
