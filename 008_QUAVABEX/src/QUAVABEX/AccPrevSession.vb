' Holds the caller on a notice form for a number of seconds chosen from the account and the hour.
' myDelayByAccountName picks the seconds, and myDisplayMessage2 shows frmAccPrevSession until that
' time has passed. The wait is a busy loop that pumps Windows messages and asks the form to
' repaint when the clock second changes. The result is 0 after the wait, or -854 with
' ErrorDescription set if the display throws.
Option Explicit On
Imports System.Windows.Forms

Namespace QUAVABEX
Public Class AccPrevSession
    '
    Private msErrorDescription As String
    '
    Public ReadOnly Property ErrorDescription() As String
        Get
            ErrorDescription = msErrorDescription
        End Get
    End Property
    '
    Public Function PreviousSessionFound(ByVal sAccountName As String, ByVal bIsQUAVABEXUser As Boolean) As Integer

        PreviousSessionFound = myDisplayMessage2(myDelayByAccountName(sAccountName, bIsQUAVABEXUser))

    End Function
    '
    Private Function myDelayByAccountName(ByVal sAccountName As String, ByVal bIsQUAVABEXUser As Boolean) As Integer
        On Error Resume Next
        '
        ' Do not warn QUAVABEX users
        '
        If bIsQUAVABEXUser Then
            ' Returning 1 gives the shortest possible wait, because the display clamps any delay
            ' to at least one second.
            myDelayByAccountName = 1
            Exit Function
        End If
        '
        ' The following account names are not to be delayed
        '   QUAVABEX*TEST where star is any character
        '   ZZBBTEST
        '   and the other listed test accounts
        '
        If Not String.IsNullOrWhiteSpace(sAccountName) Then
            Dim sTestAccountName As String
            sTestAccountName = sAccountName.ToUpper
            If sTestAccountName.StartsWith("QUAVABEX") And sTestAccountName.EndsWith("TEST") And sTestAccountName.Length = 7 Then
                myDelayByAccountName = 1
                Exit Function
            End If
            Select Case sTestAccountName
                Case "ZZBBTEST", "SAMPLEBOOKS", "DEMOACCOUNT"
                    myDelayByAccountName = 1
                    Exit Function
            End Select
        End If
        '
        ' 25 seconds during working hours, 10 seconds off-hours
        If Now.Hour < 6 Or Now.Hour > 17 Then
            ' Hour runs from 0 to 23, so off-hours are 18:00 through 05:59. At 18:30 the wait is
            ' 10 seconds, and at 09:00 it is 25.
            myDelayByAccountName = 10
        Else
            myDelayByAccountName = 25
        End If
    End Function
    '
    Private Function myDisplayMessage2(ByVal iDelay As Integer) As Integer
        Try
            msErrorDescription = ""
            ' Clamps the wait to 1–60 seconds, so 0 becomes 1 and 90 becomes 60.
            If iDelay <= 0 Then
                iDelay = 1
            ElseIf iDelay > 60 Then
                iDelay = 60
            End If
            Dim dDisplayUntil As Date
            dDisplayUntil = Now().AddSeconds(iDelay)
            '
            Using myForm As New frmAccPrevSession
                myForm.Show()
                myForm.Refresh()
                Dim iLastSecond As Integer
                iLastSecond = Now.Second
                Do While dDisplayUntil > Now
                    ' Keeps the form painted and responsive while this thread waits; each change
                    ' of the clock second triggers one RefreshMe.
                    Application.DoEvents()
                    If iLastSecond <> Now.Second Then
                        iLastSecond = Now.Second
                        myForm.RefreshMe()
                    End If
                Loop
                ' Set before Close because the form cancels user-initiated closes unless this flag
                ' is set.
                myForm.ForceClose = True
                myForm.Close()
            End Using
            '
        Catch ex As Exception
            msErrorDescription = "Error in PreviousSessionFound: " & Err.Description
            myDisplayMessage2 = -854
        End Try
    End Function
End Class
End Namespace
