' Holds the options shared by menu macro parameter sets: error text, accumulated saved parameters,
' a quick-mode flag, a return command, merge document and data paths, and printer and email output
' choices. The printer and email values are read-only from outside and change only through
' SetPrinter and SetEmail, which keep each pair consistent by clearing both values whenever that
' output is turned off. Derived classes record settings through myWriteBoolean and myWriteString,
' which append delimited key/value entries to SavedParams instead of writing any file.
Namespace QUAVABEX
Public Class AccMenuMacroParamsBase

#Region "Properties"
    Private msErrorDescription As String = ""
    ''' <summary>
    ''' Grows by one entry per myWriteString call and is never trimmed there, so writing the same
    ''' key twice leaves two entries; assigning SavedParams replaces the whole text.
    ''' </summary>
    Private msSavedParams As String = ""
    ''' <summary>
    ''' Quick mode is on until a caller turns it off.
    ''' </summary>
    Private mbIsQuick As Boolean = True
    Private msReturnCommand As String = ""
    Private msMergeDocPathAndFile As String = ""
    Private msMergeDataPathAndFile As String = ""
    Private mbUsePrinter As Boolean = False
    Private msPrinterDeviceName As String = ""
    Private msEmailSubject As String = ""
    Private mbEmailAsAttachment As Boolean = False

    Public Property ErrorDescription() As String
        Get
            Return msErrorDescription
        End Get
        Set(value As String)
            msErrorDescription = value
        End Set
    End Property
    Public Property SavedParams() As String
        Get
            Return msSavedParams
        End Get
        Set(value As String)
            msSavedParams = value
        End Set
    End Property
    Public Property IsQuick() As Boolean
        Get
            Return mbIsQuick
        End Get
        Set(value As Boolean)
            mbIsQuick = value
        End Set
    End Property
    Public Property ReturnCommand() As String
        Get
            Return msReturnCommand
        End Get
        Set(value As String)
            msReturnCommand = value
        End Set
    End Property
    Public Property MergeDocPathAndFile() As String
        Get
            Return msMergeDocPathAndFile
        End Get
        Set(value As String)
            msMergeDocPathAndFile = value
        End Set
    End Property
    Public Property MergeDataPathAndFile() As String
        Get
            Return msMergeDataPathAndFile
        End Get
        Set(value As String)
            msMergeDataPathAndFile = value
        End Set
    End Property
    Public ReadOnly Property UsePrinter() As Boolean
        Get
            Return mbUsePrinter
        End Get
    End Property
    Public ReadOnly Property PrinterDeviceName() As String
        Get
            Return msPrinterDeviceName
        End Get
    End Property
    Public ReadOnly Property EmailSubject() As String
        Get
            Return msEmailSubject
        End Get
    End Property
    Public ReadOnly Property EmailAsAttachment() As Boolean
        Get
            Return mbEmailAsAttachment
        End Get
    End Property
#End Region

    ''' <summary>
    ''' The name is trimmed before the test, so a blank name disables printing even when bUsePrinter
    ''' is True. For example, (True, "  ") leaves UsePrinter False and PrinterDeviceName empty,
    ''' while (True, " HP1 ") stores "HP1".
    ''' </summary>
    Public Sub SetPrinter(ByVal bUsePrinter As Boolean, Optional ByVal sPrinterDeviceName As String = "")
        On Error Resume Next
        sPrinterDeviceName = sPrinterDeviceName.Trim()
        If (bUsePrinter And sPrinterDeviceName.Length > 0) Then
            mbUsePrinter = True
            msPrinterDeviceName = sPrinterDeviceName
        Else
            mbUsePrinter = False
            msPrinterDeviceName = ""
        End If
    End Sub
    ''' <summary>
    ''' The subject is stored exactly as passed, without trimming. When bMergeToEmail is False,
    ''' sSubject and bAsAttachment are ignored and both values are reset.
    ''' </summary>
    Public Sub SetEmail(ByVal bMergeToEmail As Boolean, ByVal sSubject As String, ByVal bAsAttachment As Boolean)
        On Error Resume Next
        If (bMergeToEmail) Then
            msEmailSubject = sSubject
            mbEmailAsAttachment = bAsAttachment
        Else
            msEmailSubject = ""
            mbEmailAsAttachment = False
        End If
    End Sub

    ''' <summary>
    ''' Each entry is char 1, the upper-cased "inifile:section:key", char 2, the value unchanged,
    ''' then char 3. For example, ("Main", "Count", "5", "x.ini") appends char 1 +
    ''' "X.INI:MAIN:COUNT" + char 2 + "5" + char 3. The ini file name only becomes part of the key;
    ''' nothing is written to disk.
    ''' </summary>
    Protected Sub myWriteString(ByVal sSection As String, ByVal sKey As String, ByVal sValue As String, ByVal sIniFile As String)
        Dim sKeyStart As String = CStr(Convert.ToChar(1))
        Dim sValueStart As String = CStr(Convert.ToChar(2))
        Dim sEnd As String = CStr(Convert.ToChar(3))
        msSavedParams &= sKeyStart & (sIniFile & ":" & sSection & ":" & sKey).ToUpper() & sValueStart & sValue & sEnd
    End Sub
    ''' <summary>
    ''' Booleans are stored as the text "1" or "0" through the same entry format.
    ''' </summary>
    Protected Sub myWriteBoolean(ByVal sSection As String, ByVal sKey As String, ByVal bValue As Boolean, ByVal sIniFile As String)
        If (bValue) Then
            myWriteString(sSection, sKey, "1", sIniFile)
        Else
            myWriteString(sSection, sKey, "0", sIniFile)
        End If
    End Sub
End Class
End Namespace
