Imports Microsoft.Win32

Namespace QUAVABEX
''' <summary>
''' Maps INI file, section and key onto Registry values under AccWeb.
''' </summary>
Friend Module mIniFileFunctions

    Const crmRegistry_App As String = "AccWeb"

    'NOTE: This is for use with clsRegistryX and Windows Registry


    Public Function oaGetString(ByVal sSec As String, ByVal sKey As String, ByVal sFile As String) As String
        On Error Resume Next
        ' A missing value reads as an empty string.
        oaGetString = myGetSetting(myRegistrySection(sFile, sSec), sKey)

    End Function


    Public Sub oaIniWriteBool(ByVal sSection As String, ByVal sParam As String, ByVal bValue As Boolean, ByVal sFile As String)
        On Error Resume Next
        If bValue Then
            'Write 1
            oaWriteString(sSection, sParam, "1", sFile)
        Else
            'Write 0 - make 0 vs. blank because we want to set a default of False unless it's been saved as true
            oaWriteString(sSection, sParam, "0", sFile)
        End If

    End Sub

    Public Sub oaWriteString(ByVal sSection As String, ByVal sParam As String, ByVal sValue As String, ByVal sFile As String)
        On Error Resume Next
        mySaveSetting(myRegistrySection(sFile, sSection), sParam, sValue)

    End Sub

    Private Function myRegistrySection(ByVal sIniFile As String, ByVal sIniSection As String) As String
        On Error Resume Next
        ' Example: file "app.ini", section "Main" gives "APP.INI=MAIN", stored under
        ' "AccWeb\APP.INI=MAIN".
        myRegistrySection = (sIniFile & "=" & sIniSection).ToUpper

    End Function


    'Windows Registry functions
    Private mReg As clsRegistry2
    ''' <summary>
    ''' One clsRegistry2 is created on the first read or write and shared by both.
    ''' </summary>
    Private Function myGetSetting(ByVal sSection As String, ByVal sKey As String) As String
        On Error Resume Next

        'Initialize
        If mReg Is Nothing Then
            mReg = New clsRegistry2
        End If

        'Called by Registry functions. Calls Windows Registry.
        myGetSetting = mReg.GetSetting("AccWeb" & "\" & sSection, sKey, "")

    End Function

    Private Sub mySaveSetting(ByVal sSection As String, ByVal sKey As String, ByVal sValue As String)
        On Error Resume Next

        'Initialize
        If mReg Is Nothing Then
            mReg = New clsRegistry2
        End If

        'Called by Registry functions. Calls Windows Registry.
        mReg.SaveSetting("AccWeb" & "\" & sSection, sKey, sValue)

    End Sub

End Module
End Namespace
