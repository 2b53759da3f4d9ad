Namespace QUAVABEX
''' <summary>
''' Remembers the last recovery check in a per-user registry value, stored as yyyyMMdd.
''' </summary>
Public Class AccLoginRecovery
    '
    Private Const cKeyName As String = "Software\Sample Vendor\Office Accelerator\Recovery"
    '
    Public Sub New()
        ' do nothing
    End Sub
    '
    Public Function IsTimeToSetup() As Boolean
        ' Returning True does not record the date. The caller must call UpdateCheckDate, or every
        ' check keeps returning True.
        Dim bReturn As Boolean = False
        Dim bReturnOnException As Boolean = False

        Try
            '
            ' -- return True at most once per day
            Dim oRegistry As New clsRegistry2()
            Dim sLastDayChecked As String = ""
            oRegistry.SetKeyRootToCurrentUser()
            '
            ' -- since value might be missing, but exists, use GetKeyValue
            If oRegistry.GetKeyValue(cKeyName, myValueName(), sLastDayChecked, "") Then
                '
                ' -- key exists, check the stored date
                If String.IsNullOrWhiteSpace(sLastDayChecked) OrElse (sLastDayChecked.Length <> 8) Then
                    '
                    ' -- bad value, reset
                    bReturn = True
                Else
                    '
                    ' -- otherwise parse date, return True if it is older than one day
                    Dim oLastDayChecked As New Date(CInt(sLastDayChecked.Substring(0, 4)), CInt(sLastDayChecked.Substring(4, 2)), CInt(sLastDayChecked.Substring(6, 2)))
                    ' A stored day D parses to midnight. For example, the value for day D returns
                    ' True once the clock passes midnight starting day D+1. An unreasonable year
                    ' or a future date returns False and rewrites today's date.
                    If (oLastDayChecked.Year < 2015) OrElse (oLastDayChecked > Date.Now) Then
                        '
                        ' -- textual date valid, but year is wrong or future date
                        bReturnOnException = True
                    ElseIf oLastDayChecked.AddDays(1) < Date.Now Then
                        '
                        ' -- older than yesterday
                        bReturn = True
                    End If
                End If
            Else
                '
                ' -- no last value, set return to TRUE
                bReturn = True
            End If
        Catch
            ' Non-numeric text or an impossible month or day lands here. It returns False and
            ' resets the stored date to today.
            bReturnOnException = True
            '
        Finally
            If bReturnOnException Then
                UpdateCheckDate()
            End If
        End Try
        Return bReturn
    End Function
    '
    ' -- value name
    Private Function myValueName() As String
        Return "LastCheckDate"
    End Function
    '
    ' -- update value
    Public Sub UpdateCheckDate()
        Try
            Dim oRegistry As New clsRegistry2()
            oRegistry.SetKeyRootToCurrentUser()
            oRegistry.SetKeyValue(cKeyName, myValueName(), Date.Now.ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture))
        Catch

        End Try
    End Sub
End Class
End Namespace
