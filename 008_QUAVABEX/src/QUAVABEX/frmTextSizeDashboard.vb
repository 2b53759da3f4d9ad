' A dialog for picking a text size level from 0 to 3 with a track bar. The sample label previews
' each level at a matching font size. OK raises the OK event with the chosen level and closes the
' form, while Escape closes it without raising the event.
Namespace QUAVABEX
Public Class frmTextSizeDashboard
    Public Event OK(ByVal iTextSize As Integer)

    ''' <summary>
    ''' Out-of-range levels are clamped to 0 through 3 before they are placed on the track bar.
    ''' </summary>
    Sub SetupForm(ByVal iTextSize As Integer)
        If iTextSize < 0 Then
            iTextSize = 0
        ElseIf iTextSize > 3 Then
            iTextSize = 3
        End If

        Me.TrackBar1.Value = iTextSize
        SetSize(iTextSize)
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        SetSize(TrackBar1.Value)
    End Sub

    ''' <summary>
    ''' Levels map to 9.75, 11.25, 12.75 and 14.25 points, and anything outside 1 to 3 is treated as
    ''' 9.75. A new Font is created only when the size changes. Any exception is swallowed, so a
    ''' failure here leaves the preview unchanged without an error.
    ''' </summary>
    Private Sub SetSize(ByVal iTextSize As Integer)
        Try
            If iTextSize < 0 Then
                iTextSize = 0
            ElseIf iTextSize > 3 Then
                iTextSize = 3
            End If

            Dim iFontSizeInPoints As Single
            Select Case iTextSize
                Case 1
                    iFontSizeInPoints = 11.25
                Case 2
                    iFontSizeInPoints = 12.75
                Case 3
                    iFontSizeInPoints = 14.25
                Case Else
                    iFontSizeInPoints = 9.75
            End Select
            If Me.Label1.Font.SizeInPoints <> iFontSizeInPoints Then
                Me.Label1.Font = New Font(Me.Label1.Font.FontFamily, iFontSizeInPoints)
            End If

            ' This keeps the track bar in step when the level was clamped.
            If TrackBar1.Value <> iTextSize Then
                TrackBar1.Value = iTextSize
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        RaiseEvent OK(TrackBar1.Value)
        Me.Close()
    End Sub

    Private Sub frmTextSizeDashboard_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
End Namespace
