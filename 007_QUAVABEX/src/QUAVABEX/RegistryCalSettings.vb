' Saves and restores the main form's location, size, window state and a saved flag as string
' values under one registry key for the current user. Each getter falls back to a default (False,
' Point(0,0), Size(0,0) or Normal) when the value is missing or unparsable or the registry throws.
' Each save silently ignores failures. Reads create the key when it is absent, and writes open it
' writable.
Imports System.Drawing
Imports Microsoft.Win32
Imports System.Windows.Forms

Namespace QUAVABEX
Public Class RegistryCalSettings
    ' get\save specific items
    Private Const regkey As String = "Software\VB and VBA Program Settings\Northwind Software\oacal"
    Private Const cMainFormSaved As String = "MainFormSaved"
    Private Const cMainFormLocationX As String = "MainFormLocationX"
    Private Const cMainFormLocationY As String = "MainFormLocationY"
    Private Const cMainFormSizeWidth As String = "MainFormSizeWidth"
    Private Const cMainFormSizeHeight As String = "MainFormSizeHeight"
    Private Const cMainFormWindowState As String = "MainFormWindowState"

    Public Function GetMainFormSaved() As Boolean
        Try
            Dim s As String = GetString(cMainFormSaved)
            If Not String.IsNullOrWhiteSpace(s) Then
                ' Only the exact text "1" counts as True; any other stored text reads as False.
                If s = "1" Then
                    Return True
                End If
            End If
        Catch
            'Do Nothing
        End Try
        Return False
    End Function

    Public Sub SaveMainFormSaved(saved As Boolean)
        Try
            If saved Then
                SaveString(cMainFormSaved, "1")
            Else
                ' False is written as an empty string rather than deleting the value;
                ' GetMainFormSaved reads that back as False.
                SaveString(cMainFormSaved, "")
            End If
        Catch
            'Do Nothing
        End Try
    End Sub

    Public Function GetMainFormLocation() As System.Drawing.Point
        Dim p As Point = New Drawing.Point(0, 0)
        Try
            Dim x As String = GetString(cMainFormLocationX)
            Dim y As String = GetString(cMainFormLocationY)
            Dim i As Int32 = 0
            Dim j As Int32 = 0
            ' Both coordinates must be present and parse. For example, X "120" with Y "abc"
            ' returns (0,0), not (120,0).
            If Not String.IsNullOrWhiteSpace(x) AndAlso Not String.IsNullOrWhiteSpace(y) Then
                If Int32.TryParse(x, i) AndAlso Int32.TryParse(y, j) Then
                    p = New Drawing.Point(i, j)
                End If
            End If
        Catch
            'Do Nothing
        End Try
        Return p
    End Function

    Public Sub SaveMainFormLocation(p As Point)
        Try
            SaveString(cMainFormLocationX, p.X.ToString)
            SaveString(cMainFormLocationY, p.Y.ToString)
        Catch
            'Do Nothing
        End Try
    End Sub

    Public Function GetMainFormSize() As System.Drawing.Size
        Dim s As Size = New Drawing.Size(0, 0)
        Try
            Dim x As String = GetString(cMainFormSizeWidth)
            Dim y As String = GetString(cMainFormSizeHeight)
            Dim i As Int32 = 0
            Dim j As Int32 = 0
            ' Same rule as the location: a missing or unparsable width or height gives Size(0,0).
            If Not String.IsNullOrWhiteSpace(x) AndAlso Not String.IsNullOrWhiteSpace(y) Then
                If Int32.TryParse(x, i) AndAlso Int32.TryParse(y, j) Then
                    s = New Drawing.Size(i, j)
                End If
            End If
        Catch
            'Do Nothing
        End Try
        Return s
    End Function

    Public Sub SaveMainFormSize(p As Size)
        Try
            SaveString(cMainFormSizeWidth, p.Width.ToString)
            SaveString(cMainFormSizeHeight, p.Height.ToString)
        Catch
            'Do Nothing
        End Try
    End Sub

    Public Function GetMainFormWindowState() As System.Windows.Forms.FormWindowState
        ' Normal is the default. The stored number is compared with the enum, where Maximized is 2
        ' and Minimized is 1, so "2" gives Maximized and something like "5" falls back to Normal.
        GetMainFormWindowState = Windows.Forms.FormWindowState.Normal
        Try
            Dim s As String = GetString(cMainFormWindowState)
            If Not String.IsNullOrWhiteSpace(s) Then
                Dim x As Int32 = 0
                If Int32.TryParse(s, x) Then
                    If x = FormWindowState.Maximized Then
                        GetMainFormWindowState = FormWindowState.Maximized
                    ElseIf x = FormWindowState.Minimized Then
                        GetMainFormWindowState = FormWindowState.Minimized
                    End If
                End If
            End If
        Catch
            'Do Nothing
        End Try
    End Function

    Public Sub SaveMainFormWindowState(s As FormWindowState)
        Try
            ' Writes the enum's numeric values as text, so the comparison in
            ' GetMainFormWindowState maps them back; every other state is stored as "0".
            If s = Windows.Forms.FormWindowState.Maximized Then
                SaveString(cMainFormWindowState, "2")
            ElseIf s = Windows.Forms.FormWindowState.Minimized Then
                SaveString(cMainFormWindowState, "1")
            Else
                SaveString(cMainFormWindowState, "0")
            End If
        Catch
            'Do Nothing
        End Try
    End Sub
    '------------------------------------------------------------------------------------------------------------------------
    '   HELPER SUBROUTINES
    '------------------------------------------------------------------------------------------------------------------------
    Private Function GetString(name As String) As String
        Try
            ' Opened read-only. A missing key is created here, so even a first read leaves the key
            ' in place.
            Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(regkey)
            If key Is Nothing Then
                key = CreateSubKeys()
            End If
            If Not key Is Nothing Then
                Dim objValue As Object = key.GetValue(name)
                ' The key is closed before the value is returned, whether or not the value exists.
                Call key.Close()
                If Not objValue Is Nothing Then
                    ' ToString also turns non-string registry data, such as a DWORD, into text for
                    ' the callers' parsing.
                    Return objValue.ToString
                End If
            End If
        Catch
            'Do Nothing
        End Try
        Return ""
    End Function

    Private Function CreateSubKeys() As RegistryKey
        Try
            ' CreateSubKey opens the key if it already exists or creates it, and returns it
            ' writable; any failure yields Nothing, which both callers check.
            Return Registry.CurrentUser.CreateSubKey(regkey)
        Catch
            'Do Nothing
        End Try
        Return Nothing
    End Function

    Private Sub SaveString(name As String, s As String)
        Try
            ' The True argument requests write access, which SetValue needs.
            Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(regkey, True)
            If key Is Nothing Then
                key = CreateSubKeys()
            End If
            If Not key Is Nothing Then
                ' Passing a string makes SetValue store the value as registry string data,
                ' matching what GetString reads back.
                key.SetValue(name, s)
                Call key.Close()
            End If
        Catch
            'Do Nothing
        End Try
    End Sub


End Class
End Namespace
