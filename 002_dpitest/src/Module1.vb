''' <summary>
''' Tests how a maximized window behaves and saves the result as "1" or "0" in the current user's
''' registry. Main shows a transparent, maximized test form and pumps messages for about 50 ms so
''' the form finishes sizing. It then asks the form for its verdict and writes it through the
''' registry helper class.
''' </summary>
Module Module1

    Private Const cKeyName = "Software\Contoso Works\Office Accelerator\IsDpiFriendly"

    Sub Main()
        ' An exception anywhere skips the registry write, and Main ends quietly.
        Try
            Dim sValue As String
            ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            ''' Value resides in the registry in 
            ''' HKEY_CURRENT_USER\<cKeyName>\IsDpiFriendly
            ''' 1 means True, 0 means False
            ''' By default, assume dpi Friendly.
            sValue = "1"
            Using oForm As New frmDpiTest
                oForm.Opacity = 0
                oForm.WindowState = FormWindowState.Maximized
                oForm.Show()
                Dim dWhen As DateTime = DateTime.Now.AddMilliseconds(50)
                Do While dWhen > DateTime.Now
                    Application.DoEvents()
                Loop
                If oForm.IsDpiFriendly = False Then
                    sValue = "0"
                End If

            End Using
            With New clsRegistry2
                .SetKeyRootToCurrentUser()
                .SetKeyValue(cKeyName, "IsDpiFriendly", sValue)
            End With

        Catch ex As Exception

        End Try

    End Sub

End Module
