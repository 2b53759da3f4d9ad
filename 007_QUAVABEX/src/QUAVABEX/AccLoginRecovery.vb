Imports Microsoft.Win32
Imports QUAVABEX.BusObj105

Namespace QUAVABEX
''' <summary>
''' Keeps the date of the last login recovery check in the registry,
''' so the check runs at most once every 24 hours.
''' </summary>
''' <remarks></remarks>
Public Class AccLoginRecovery

    Private Const cKeyName = "Software\Baseline Data Systems\Office Accelerator\Recovery"

    ''' <summary>
    ''' true if it is time to check the login recovery wizard
    ''' false if we already checked it recently or there was an error
    ''' </summary>
    ''' <returns></returns>
    Public Function IsTimeToSetup() As Boolean

        Dim bReturn = False
        Dim bError = False

        Try

            Dim objReg As New clsRegistry2
            Dim sValue = ""

            'SetKeyRootToCurrentUser crmRegistryRootCurrentUser
            objReg.SetKeyRootToCurrentUser()

            If objReg.GetKeyValue(cKeyName, myValueName(), sValue, "") = True Then


                If String.IsNullOrWhiteSpace(sValue) OrElse sValue.Length <> 8 Then

                    'we have never run this before
                    bReturn = True

                Else

                    Dim dtLast = New DateTime(CInt(sValue.Substring(0, 4)), CInt(sValue.Substring(4, 2)), CInt(sValue.Substring(6, 2)))

                    If dtLast.Year < 2015 Then
                        'not valid
                        bError = True

                    ElseIf dtLast > Now Then
                        'not valid - impossible date
                        bError = True

                    Else

                        If DateAdd(DateInterval.Day, 1, dtLast) < Now Then
                            'expired time - must run again
                            bReturn = True
                        End If

                    End If

                End If

            Else

                'run for first creation
                bReturn = True

            End If

        Catch ex As Exception
            'database error
            bError = True

        Finally
            If bError = True Then
                UpdateCheckDate()
            End If
        End Try

        Return bReturn

    End Function

    Private Function myValueName() As String
        Return "LastCheckDate"
    End Function


    ''' <summary>
    ''' update the registry with the current date
    ''' this stops this software from checking until tomorrow
    ''' </summary>
    Public Sub UpdateCheckDate()

        Try

            Dim objReg As New clsRegistry2

            'SetKeyRootToCurrentUser crmRegistryRootCurrentUser
            objReg.SetKeyRootToCurrentUser()
            objReg.SetKeyValue(cKeyName, myValueName, Now.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture))

        Catch ex As Exception
        End Try

    End Sub

End Class
End Namespace
