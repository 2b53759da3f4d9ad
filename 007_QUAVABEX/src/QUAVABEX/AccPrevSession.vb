Imports QUAVABEX.BusObj105

Namespace QUAVABEX
Public Class AccPrevSession

#Region "Properties"

    Private msErrorDescription As String
    Public ReadOnly Property ErrorDescription As String
        Get
            Return msErrorDescription
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Shows the previous session form for a delay that depends on the account name
    ''' </summary>
    ''' <param name="sAccountName"></param>
    ''' <remarks></remarks>
    Public Function PreviousSessionFound(sAccountName As String, bIsQUAVABEXUser As Boolean) As Integer

        Dim iDelay As Integer = myDelayByAccountName(sAccountName, bIsQUAVABEXUser)
        Return myDisplayMessage2(iDelay)

    End Function

    Private Function myDelayByAccountName(sAccountName As String, bIsQUAVABEXUser As Boolean) As Integer

        On Error Resume Next

        'static values for QUAVABEX users
        If bIsQUAVABEXUser = True Then
            Return 1
        End If

        'speed up login if the user is a QUAVABEX user or the test account
        If String.IsNullOrWhiteSpace(sAccountName) = False Then

            Dim sUp = sAccountName.ToUpper()

            'is this a QUAVABEX account
            'or is this back to back logins QUAVABEX tests
            'or another test account
            If sUp.StartsWith("QUAVABEX") AndAlso sUp.EndsWith("TEST") AndAlso sUp.Length = 7 Then
                Return 1
            ElseIf sUp = "ZZBBTEST" OrElse sUp = "SAMPLEBOOKS" OrElse sUp = "SAMPLEUSER" Then
                Return 1
            End If

        End If

        If Now.Hour < 6 OrElse Now.Hour > 17 Then
            'nobody should login in the middle of the night so shorten the delay
            Return 10
        Else
            'else longer delay
            Return 25
        End If

    End Function


    Private Function myDisplayMessage2(iDelay As Integer) As Integer

        Try

            msErrorDescription = ""

            If iDelay <= 0 Then
                iDelay = 1
            ElseIf iDelay > 60 Then
                iDelay = 60
            End If

            'how long we delay
            Dim dtTarget As Date = Now.AddSeconds(iDelay)

            Using frmSession As New frmAccPrevSession

                frmSession.Show()
                frmSession.Refresh()

                Dim iLast As Integer = Now.Second

                While dtTarget > Now

                    Application.DoEvents()

                    'update every second - makes it look active
                    If iLast <> Now.Second Then
                        iLast = Now.Second
                        frmSession.RefreshMe()
                    End If

                End While

                frmSession.ForceClose = True
                frmSession.Close()

            End Using

        Catch ex As Exception
            msErrorDescription = "Error in PreviousSessionFound: " & Err.Description
            Return -854

        End Try

        Return 0

    End Function

End Class
End Namespace
