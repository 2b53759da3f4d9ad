' Lets the user pick a command from a list box and passes the chosen command word on. A click
' stores the selection and raises CommandClicked, and handlers then read SelectedCommand;
' SetupForm resets the selection to empty.
Imports System.Windows.Forms
Public Class frmCommandList
    ' raised on command click
    Public Event CommandClicked()
    Dim msSelectedCommand As String

    ' used to get command after event is raised
    Public ReadOnly Property SelectedCommand() As String
        Get
            Return msSelectedCommand
        End Get
    End Property

    Public Sub SetupForm()
        Try

            ' set the icon to the application icon
            Me.Icon = My.Resources.ico101
            msSelectedCommand = ""

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub ListBox1_Click(sender As System.Object, e As System.EventArgs) Handles ListBox1.Click
        Try

            Dim nIndex As Integer
            If Me.ListBox1.SelectedItem IsNot Nothing Then
                msSelectedCommand = Me.ListBox1.SelectedItem.ToString
                ' Only the text before the first space is kept, so "GOTO label" yields "GOTO";
                ' with no space, or a space at position zero, the whole item text is kept.
                nIndex = msSelectedCommand.IndexOf(" "c)
                If nIndex > 0 Then
                    msSelectedCommand = msSelectedCommand.Substring(0, nIndex)
                End If

                ' raise event
                RaiseEvent CommandClicked()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

End Class
