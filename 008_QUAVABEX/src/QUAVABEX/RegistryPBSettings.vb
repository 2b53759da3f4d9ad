Imports Microsoft.Win32

Namespace QUAVABEX
''' <summary>
''' Per-user window and view settings, stored as strings under HKEY_CURRENT_USER. This is the same
''' path that VB's SaveSetting and GetSetting use. Every getter returns a default instead of
''' throwing, and every setter ignores errors.
''' </summary>
Public Class RegistryPBSettings
    ''' <summary>
    ''' Every setting is a string value under this one subkey of HKEY_CURRENT_USER, and GetString
    ''' and SaveString reach every value through it, so changing the path leaves values saved under
    ''' the old path unread.
    ''' </summary>
    Private Const regkey As String = "Software\VB and VBA Program Settings\Sample Vendor\oadbook"
    ''' <summary>
    ''' These are value names inside regkey, and each getter and its setter must use the same
    ''' constant; the main form and the edit form have separate names, so their settings never
    ''' overwrite each other.
    ''' </summary>
    Private Const cMainFormSaved As String = "MainFormSaved"
    Private Const cMainFormLocationX As String = "MainFormLocationX"
    Private Const cMainFormLocationY As String = "MainFormLocationY"
    Private Const cMainFormSizeWidth As String = "MainFormSizeWidth"
    Private Const cMainFormSizeHeight As String = "MainFormSizeHeight"
    Private Const cMainFormWindowState As String = "MainFormWindowState"
    Private Const cSRFontSize As String = "SRFontSize"
    Private Const cDashboardZoom As String = "DashboardZoom"

    Private Const cEditFormSaved As String = "EditFormSaved"
    Private Const cEditFormLocationX As String = "EditFormLocationX"
    Private Const cEditFormLocationY As String = "EditFormLocationY"
    Private Const cEditFormSizeWidth As String = "EditFormSizeWidth"
    Private Const cEditFormSizeHeight As String = "EditFormSizeHeight"
    Private Const cEditFormWindowState As String = "EditFormWindowState"
    Private Const cEditFormTab1 As String = "EditFormTab1"
    Private Const cEditFormTab2 As String = "EditFormTab2"

    ''' <summary>
    ''' Only the exact string "1" means saved. A missing, empty or other value reads as False.
    ''' </summary>
    Public Function GetMainFormSaved() As Boolean
        Dim sTmp As String
        Try
            ' GetString already turns a missing value or a registry failure into "", which falls
            ' through to False here.
            sTmp = Me.GetString(cMainFormSaved)
            If Not String.IsNullOrWhiteSpace(sTmp) Then
                Select Case sTmp
                    Case "1"
                        Return True
                End Select
            End If
        Catch
        End Try
        Return False
    End Function
    ''' <summary>
    ''' True writes "1", which is the only text that GetMainFormSaved reads back as True.
    ''' </summary>
    Public Sub SaveMainFormSaved(saved As Boolean)
        Try
            If saved Then
                SaveString(cMainFormSaved, "1")
            Else
                ' Clearing writes an empty string, so the value remains present in the registry.
                SaveString(cMainFormSaved, "")
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Returns (0,0) unless both coordinates parse, so a stored (0,0) cannot be told apart from no
    ''' saved location.
    ''' </summary>
    Public Function GetMainFormLocation() As Point
        Dim pt As New Point(0, 0)
        Dim sX As String, sY As String
        Dim iX As Integer, iY As Integer
        Try
            sX = Me.GetString(cMainFormLocationX)
            sY = Me.GetString(cMainFormLocationY)
            ' Both parts must be present and numeric; for example, X "120" with Y "abc" gives
            ' (0,0), not (120,0).
            If Not String.IsNullOrWhiteSpace(sX) AndAlso
                    Not String.IsNullOrWhiteSpace(sY) Then
                ' Text such as "-8" parses, so a stored negative position is returned unchanged.
                If Integer.TryParse(sX, iX) Then
                    If Integer.TryParse(sY, iY) Then
                        'we have a value for both x and y
                        pt = New Point(iX, iY)
                    End If
                End If
            End If
        Catch
        End Try
        Return pt
    End Function
    Public Sub SaveMainFormLocation(p As Point)
        Try
            ' X and Y are two separate writes; if the second one fails, the stored X is new while
            ' Y is old, and the getter returns that mixed pair.
            SaveString(cMainFormLocationX, p.X.ToString)
            SaveString(cMainFormLocationY, p.Y.ToString)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Returns an empty size unless both width and height parse.
    ''' </summary>
    Public Function GetMainFormSize() As Size
        ' A 0x0 result is how the caller learns that no usable size is stored.
        Dim sz As New Size(0, 0)
        Dim sX As String, sY As String
        Dim iX As Integer, iY As Integer
        Try
            sX = Me.GetString(cMainFormSizeWidth)
            sY = Me.GetString(cMainFormSizeHeight)
            If Not String.IsNullOrWhiteSpace(sX) AndAlso
                    Not String.IsNullOrWhiteSpace(sY) Then
                If Integer.TryParse(sX, iX) Then
                    If Integer.TryParse(sY, iY) Then
                        'we have a value for both width and height
                        sz = New Size(iX, iY)
                    End If
                End If
            End If
        Catch
        End Try
        Return sz
    End Function
    ''' <summary>
    ''' Width and height are written separately, the same way as in SaveMainFormLocation.
    ''' </summary>
    Public Sub SaveMainFormSize(p As Size)
        Try
            SaveString(cMainFormSizeWidth, p.Width.ToString)
            SaveString(cMainFormSizeHeight, p.Height.ToString)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Any stored number other than Maximized or Minimized, including bad text, reads back as
    ''' Normal.
    ''' </summary>
    Public Function GetMainFormWindowState() As FormWindowState
        Dim sTmp As String, i As Integer
        ' Normal is the starting value, so only an exact match with the number of Maximized or
        ' Minimized changes it; for example, "2" gives Maximized and "5" stays Normal.
        Dim stateTmp As FormWindowState = FormWindowState.Normal
        Try
            sTmp = Me.GetString(cMainFormWindowState)
            If Not String.IsNullOrWhiteSpace(sTmp) Then
                If Integer.TryParse(sTmp, i) Then
                    If i = CInt(FormWindowState.Maximized) Then
                        stateTmp = FormWindowState.Maximized
                    ElseIf i = CInt(FormWindowState.Minimized) Then
                        stateTmp = FormWindowState.Minimized
                    End If
                End If
            End If
        Catch
        End Try
        Return stateTmp
    End Function
    Public Sub SaveMainFormWindowState(s As FormWindowState)
        Try
            ' Any other state, including an undefined enum number, is written as Normal, so only
            ' three texts ever reach the registry.
            If s = FormWindowState.Maximized Then
                SaveString(cMainFormWindowState, CInt(FormWindowState.Maximized).ToString)
            ElseIf s = FormWindowState.Minimized Then
                SaveString(cMainFormWindowState, CInt(FormWindowState.Minimized).ToString)
            Else
                SaveString(cMainFormWindowState, CInt(FormWindowState.Normal).ToString)
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' 0 means nothing stored or the stored text did not parse.
    ''' </summary>
    Public Function GetSRFontSize() As Integer
        Dim sTmp As String, i As Integer
        Try
            sTmp = Me.GetString(cSRFontSize)
            If Not String.IsNullOrWhiteSpace(sTmp) Then
                ' There is no range check, so a stored negative or very large size is returned as
                ' it is.
                If Integer.TryParse(sTmp, i) Then
                    Return i
                End If
            End If
        Catch
        End Try
        Return 0
    End Function
    Public Sub SaveSRFontSize(fsize As Integer)
        Try
            SaveString(cSRFontSize, fsize.ToString)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' This uses the same read pattern as GetSRFontSize: 0 means no valid stored zoom, and any
    ''' number that parses is returned without a range check.
    ''' </summary>
    Public Function GetDashboardZoom() As Integer
        Dim sTmp As String, i As Integer
        Try
            sTmp = Me.GetString(cDashboardZoom)
            If Not String.IsNullOrWhiteSpace(sTmp) Then
                If Integer.TryParse(sTmp, i) Then
                    Return i
                End If
            End If
        Catch
        End Try
        Return 0
    End Function
    ''' <summary>
    ''' The value passed in as fsize is the zoom; it is stored under cDashboardZoom.
    ''' </summary>
    Public Sub SaveDashboardZoom(fsize As Integer)
        Try
            SaveString(cDashboardZoom, fsize.ToString)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The rule is the same as in GetMainFormSaved, applied to the edit form's own flag.
    ''' </summary>
    Public Function GetEditFormSaved() As Boolean
        Dim sTmp As String
        Try
            sTmp = Me.GetString(cEditFormSaved)
            If Not String.IsNullOrWhiteSpace(sTmp) Then
                Select Case sTmp
                    Case "1"
                        Return True
                End Select
            End If
        Catch
        End Try
        Return False
    End Function
    Public Sub SaveEditFormSaved(saved As Boolean)
        Try
            If saved Then
                SaveString(cEditFormSaved, "1")
            Else
                ' As with the main form, False writes an empty string instead of deleting the
                ' value.
                SaveString(cEditFormSaved, "")
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' This mirrors GetMainFormLocation with the edit form's value names, and (0,0) again means
    ''' nothing usable is stored.
    ''' </summary>
    Public Function GetEditFormLocation() As Point
        Dim pt As New Point(0, 0)
        Dim sX As String, sY As String
        Dim iX As Integer, iY As Integer
        Try
            sX = Me.GetString(cEditFormLocationX)
            sY = Me.GetString(cEditFormLocationY)
            If Not String.IsNullOrWhiteSpace(sX) AndAlso
                    Not String.IsNullOrWhiteSpace(sY) Then
                If Integer.TryParse(sX, iX) Then
                    If Integer.TryParse(sY, iY) Then
                        'we have a value for both x and y
                        pt = New Point(iX, iY)
                    End If
                End If
            End If
        Catch
        End Try
        Return pt
    End Function
    Public Sub SaveEditFormLocation(p As Point)
        Try
            SaveString(cEditFormLocationX, p.X.ToString)
            SaveString(cEditFormLocationY, p.Y.ToString)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' This mirrors GetMainFormSize, and 0x0 means nothing usable is stored.
    ''' </summary>
    Public Function GetEditFormSize() As Size
        Dim sz As New Size(0, 0)
        Dim sX As String, sY As String
        Dim iX As Integer, iY As Integer
        Try
            sX = Me.GetString(cEditFormSizeWidth)
            sY = Me.GetString(cEditFormSizeHeight)
            If Not String.IsNullOrWhiteSpace(sX) AndAlso
                    Not String.IsNullOrWhiteSpace(sY) Then
                If Integer.TryParse(sX, iX) Then
                    If Integer.TryParse(sY, iY) Then
                        'we have a value for both width and height
                        sz = New Size(iX, iY)
                    End If
                End If
            End If
        Catch
        End Try
        Return sz
    End Function
    Public Sub SaveEditFormSize(p As Size)
        Try
            SaveString(cEditFormSizeWidth, p.Width.ToString)
            SaveString(cEditFormSizeHeight, p.Height.ToString)
        Catch
        End Try
    End Sub
    Public Function GetEditFormWindowState() As FormWindowState
        Dim sTmp As String, i As Integer
        ' The type is fully qualified here, but it is the same type as in GetMainFormWindowState,
        ' and the mapping rules are identical.
        Dim stateTmp As System.Windows.Forms.FormWindowState = System.Windows.Forms.FormWindowState.Normal
        Try
            sTmp = Me.GetString(cEditFormWindowState)
            If Not String.IsNullOrWhiteSpace(sTmp) Then
                If Integer.TryParse(sTmp, i) Then
                    If i = CInt(FormWindowState.Maximized) Then
                        stateTmp = FormWindowState.Maximized
                    ElseIf i = CInt(FormWindowState.Minimized) Then
                        stateTmp = FormWindowState.Minimized
                    End If
                End If
            End If
        Catch
        End Try
        Return stateTmp
    End Function
    Public Sub SaveEditFormWindowState(s As FormWindowState)
        Try
            ' As with the main form, every state other than Maximized or Minimized is saved as
            ' Normal.
            If s = FormWindowState.Maximized Then
                SaveString(cEditFormWindowState, CInt(FormWindowState.Maximized).ToString)
            ElseIf s = FormWindowState.Minimized Then
                SaveString(cEditFormWindowState, CInt(FormWindowState.Minimized).ToString)
            Else
                SaveString(cEditFormWindowState, CInt(FormWindowState.Normal).ToString)
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Returns tab index 0 when nothing valid is stored.
    ''' </summary>
    Public Function GetEditFormTab1() As Integer
        Dim sTmp As String, i As Integer
        Try
            sTmp = Me.GetString(cEditFormTab1)
            If Not String.IsNullOrWhiteSpace(sTmp) Then
                ' Negative numbers parse too, so the caller has to check the index against its own
                ' tab count.
                If Integer.TryParse(sTmp, i) Then
                    Return i
                End If
            End If
        Catch
        End Try
        Return 0
    End Function
    Public Sub SaveEditFormTab1(fsize As Integer)
        Try
            SaveString(cEditFormTab1, fsize.ToString)
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' This works like GetEditFormTab1 but reads its own value, so the two tab indexes never
    ''' overwrite each other.
    ''' </summary>
    Public Function GetEditFormTab2() As Integer
        Dim sTmp As String, i As Integer
        Try
            sTmp = Me.GetString(cEditFormTab2)
            If Not String.IsNullOrWhiteSpace(sTmp) Then
                If Integer.TryParse(sTmp, i) Then
                    Return i
                End If
            End If
        Catch
        End Try
        Return 0
    End Function
    Public Sub SaveEditFormTab2(fsize As Integer)
        Try
            SaveString(cEditFormTab2, fsize.ToString)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Opens the key read-only. Returns "" for a missing value or any error. A read can create the
    ''' key if it does not exist yet.
    ''' </summary>
    Private Function GetString(ByVal name As String) As String
        Dim key As RegistryKey
        Try
            ' A read-only open is enough for GetValue.
            key = Registry.CurrentUser.OpenSubKey(regkey)
            If key Is Nothing Then
                ' When the key is missing, CreateSubKeys makes it, and the lookup continues on the
                ' new, empty key and returns "".
                key = Me.CreateSubKeys()
            End If
            If Not key Is Nothing Then
                ' GetValue returns Nothing for a value name that does not exist.
                Dim v As Object = key.GetValue(name)
                ' The key is closed before the value is used, so no handle stays open.
                key.Close()
                If Not v Is Nothing Then
                    ' ToString also turns a value of another registry type, such as a DWORD, into
                    ' text that the getters can parse.
                    Return v.ToString
                End If
            End If
        Catch
        End Try
        Return ""
    End Function

    Private Function CreateSubKeys() As RegistryKey
        Try
            ' CreateSubKey opens the key if it already exists; otherwise it creates each missing
            ' level of the path. Either way it returns a writable key.
            Return Registry.CurrentUser.CreateSubKey(regkey)
        Catch
        End Try
        ' Nothing is returned on any failure, such as denied access; both callers check for it and
        ' then skip the read or the write.
        Return Nothing
    End Function

    Private Sub SaveString(ByVal name As String, ByVal s As String)
        Dim key As RegistryKey
        Try
            ' The key must be opened writable for SetValue. It is created when missing, so the
            ' first save also works.
            key = Registry.CurrentUser.OpenSubKey(regkey, True)
            If key Is Nothing Then key = Me.CreateSubKeys()
            If Not key Is Nothing Then
                ' SetValue with a String stores a string value, which GetString reads back through
                ' ToString.
                key.SetValue(name, s)
                ' The key is closed right after the write, so each save releases its handle.
                key.Close()
            End If
        Catch
        End Try
    End Sub

End Class
End Namespace
