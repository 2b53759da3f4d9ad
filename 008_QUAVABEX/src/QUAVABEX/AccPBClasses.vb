' Sends text commands and messages to a companion process on the same machine over a named pipe,
' plus two settings holders for print and paste options. A public Send or Execute call records the
' request type, checks that the server process and window are present, and then hands a payload to
' myExecuteCommand. That method connects, checks the server's greeting, writes one length-prefixed
' frame and, unless told not to wait, reads one reply frame into Result. Result, ErrorDescription
' and ConnectionFailed are fields shared by all calls, so read them right after the call whose
' outcome you need. AccSettingsPaste turns its options into a tab-separated string and reads them
' back.
Imports System.IO
Imports System.IO.Pipes
Imports System.Text

Namespace QUAVABEX
Public MustInherit Class AccPipeClient

    ''' <summary>
    ''' Filled only when a step fails; each myExecuteCommand run clears it before it validates
    ''' anything.
    ''' </summary>
    Protected msErrorDescription As String = ""
    Protected mbConnectionFailed As Boolean = False
    Protected msResult As String = ""

    ''' <summary>
    ''' The window-check and title-check fields below are protected so subclasses set them in their
    ''' constructors, as AccPipeClientToCal does; when a check flag is False that check always
    ''' passes.
    ''' </summary>
    Protected mbCheckServerAppTitle As Boolean = True
    Protected msServerAppTitle As String = ""
    Protected mbCheckServerWindowText As Boolean = True
    Protected msServerWindowText As String = ""
    Protected msServerWindowAppModule As String = ""
    Protected mbServerWindowMustBeVisible As Boolean = False

    Public Property CheckServerAppTitle As Boolean
        Set(value As Boolean)
            mbCheckServerAppTitle = value
        End Set
        Get
            Return mbCheckServerAppTitle
        End Get
    End Property
    Public Property CheckServerWindowText As Boolean
        Set(value As Boolean)
            mbCheckServerWindowText = value
        End Set
        Get
            Return mbCheckServerWindowText
        End Get
    End Property

    Private msConnectTo As String = ""
    ''' <summary>
    ''' Setting this also sets the pipe name, matched without regard to case: "OACalServer" lowers
    ''' to "oacalserver" and gives pipe "oapipecal", while any other text becomes the pipe name as
    ''' typed.
    ''' </summary>
    Public Property ConnectTo As String
        Set(value As String)
            Try
                msConnectTo = value
                msPipeName = ""
                Select Case msConnectTo.ToLower
                    Case "oapbserver" : msPipeName = "oapipepb"
                    Case "oacalserver" : msPipeName = "oapipecal"
                    Case "oasyncmsoserver" : msPipeName = "oapipesyncmso"
                    Case Else : msPipeName = msConnectTo
                End Select
            Catch ex As Exception
            End Try
        End Set
        Get
            Return msConnectTo
        End Get
    End Property
    Private msPipeName As String = ""
    ''' <summary>
    ''' Maps the running assembly's name to a client tag; an unknown assembly gives "", and that
    ''' stops every send, because the send paths require a non-empty tag.
    ''' </summary>
    Public ReadOnly Property MyClientName As String
        Get
            Dim s As String = ""
            Select Case My.Application.Info.AssemblyName.ToLower
                Case "oadbook" : s = "oapb"
                Case "oacal" : s = "oacal"
                Case "acctomso" : s = "oasyncmso"
                Case "selveno" : s = "oacit"
                Case "bdsclient2" : s = "bdsclient2"
            End Select
            Return s
        End Get
    End Property
    Private msServerClientName As String = ""
    ''' <summary>
    ''' Names the target client and is sent inside each frame; the send paths refuse to run when it
    ''' equals MyClientName, so a client never sends to itself.
    ''' </summary>
    Public Property ServerClientName As String
        Set(value As String)
            msServerClientName = value
        End Set
        Get
            Return msServerClientName
        End Get
    End Property

    ''' <summary>
    ''' Overwritten by each send path ("message" or "api") before the frame is built, so a value set
    ''' from outside does not last past the next send.
    ''' </summary>
    Private msRequestType As String = "api"
    Public Property RequestType As String
        Set(value As String)
            msRequestType = value
        End Set
        Get
            Return msRequestType
        End Get
    End Property

    Public ReadOnly Property ErrorDescription As String
        Get
            Return msErrorDescription
        End Get
    End Property
    Public ReadOnly Property ConnectionFailed As Boolean
        Get
            Return mbConnectionFailed
        End Get
    End Property
    Public ReadOnly Property Result As String
        Get
            Return msResult
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 on success and also when the preconditions in mySendMessageNoWait fail without
    ''' trying, so a 0 does not prove delivery; negative values are the error codes set in
    ''' myExecuteCommand.
    ''' </summary>
    Public Function SendMessage(sMessage As String, Optional sToUserID As String = "", Optional sParam1 As String = "", Optional sParam2 As String = "", Optional sParam3 As String = "") As Integer
        Return mySendMessageNoWait(False, sMessage, sToUserID, sParam1, sParam2, sParam3)
    End Function
    Public Function SendMessageNoWait(sMessage As String, Optional sToUserID As String = "", Optional sParam1 As String = "", Optional sParam2 As String = "", Optional sParam3 As String = "") As Integer
        Return mySendMessageNoWait(True, sMessage, sToUserID, sParam1, sParam2, sParam3)
    End Function

    Public Function ExecuteAPICommand(sCommand As String) As Integer
        Return myExecuteAPICommand(False, sCommand)
    End Function
    Public Function ExecuteAPICommandNoWait(sCommand As String) As Integer
        Return myExecuteAPICommand(True, sCommand)
    End Function

    Public Function IsApplicationRunning() As Boolean
        Return IsAppRunning()
    End Function


    ' PRIVATE

    Private Function mySendMessageNoWait(bNoWait As Boolean, sMessage As String, Optional sToUserID As String = "", Optional sParam1 As String = "", Optional sParam2 As String = "", Optional sParam3 As String = "") As Integer
        ' Starts at 0 and keeps that value if any check below fails, so a skipped send reports the
        ' same code as a successful one.
        Dim iErr As Integer
        Try
            msResult = ""
            RequestType = "message"
            If ServerClientName.Length > 0 And MyClientName.Length > 0 And ServerClientName <> MyClientName And sMessage.Length > 0 Then
                If IsAppRunning() AndAlso IsWindowLoaded() Then
                    Dim s As String = ""
                    ' The five fields are joined with Chr(1) separators and the empty optional
                    ' ones are still sent, so the server always gets four separators; "hi" with no
                    ' other arguments becomes "hi" followed by four Chr(1).
                    s = sMessage & Convert.ToChar(1) & sToUserID & Convert.ToChar(1) & sParam1 & Convert.ToChar(1) & sParam2 & Convert.ToChar(1) & sParam3
                    iErr = myExecuteCommand(s, bNoWait)
                End If
            End If
        Catch ex As Exception
            msErrorDescription = ex.ToString
            ' Code -88 is used only here, for exceptions raised while checks run or the payload is
            ' built.
            iErr = -88
        End Try
        Return iErr
    End Function

    Private Function myExecuteAPICommand(bNoWait As Boolean, sCommand As String) As Integer
        Dim iErr As Integer = 0
        msResult = ""
        RequestType = "api"
        ' Same gate as mySendMessageNoWait, except that this path has no Try block of its own.
        If ServerClientName.Length > 0 And MyClientName.Length > 0 And ServerClientName <> MyClientName And sCommand.Length > 0 Then
            If IsAppRunning() AndAlso IsWindowLoaded() Then
                iErr = myExecuteCommand(sCommand, bNoWait)
            End If
        End If
        Return iErr
    End Function

    ''' <summary>
    ''' Overridable so a subclass can replace the process check; an enabled check with an empty
    ''' title returns False, and so does any exception.
    ''' </summary>
    Protected Overridable Function IsAppRunning() As Boolean
        Dim b As Boolean = False
        Try
            If mbCheckServerAppTitle = False Then
                b = True
            Else
                If msServerAppTitle.Length > 0 Then
                    Dim uFinder As New AccAppFinder
                    ' Only a return of 0 lets AppIsFound decide; any other return leaves the
                    ' result False.
                    If uFinder.FindAppByTitle(msServerAppTitle, False) = 0 Then
                        b = uFinder.AppIsFound
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
        Return b
    End Function

    ''' <summary>
    ''' When an app module name is set, the search is limited to that module; otherwise an exact
    ''' text match is asked for; both paths pass the visibility flag through.
    ''' </summary>
    Protected Overridable Function IsWindowLoaded() As Boolean
        Dim b As Boolean = False
        Try
            If mbCheckServerWindowText = False Then
                b = True
            Else
                If msServerWindowText.Length > 0 Then
                    Dim uFinder As New AccAppWindowFinder
                    If msServerWindowAppModule.Length > 0 Then
                        If uFinder.FindWindowByAppModule(msServerWindowText, msServerWindowAppModule, False, mbServerWindowMustBeVisible) = 0 Then
                            b = uFinder.WindowIsFound
                        End If
                    Else
                        If uFinder.FindWindowOnlyExact(msServerWindowText, mbServerWindowMustBeVisible, True) = 0 Then
                            b = uFinder.WindowIsFound
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
        Return b
    End Function

    Protected Function myExecuteCommand(sCommand As String, bNoWait As Boolean) As Integer
        Dim iErr As Integer
        Try
            Dim uClient As NamedPipeClientStream = Nothing
            Dim bInvoked As Boolean = False
            Dim uOioStream As StreamString = Nothing

            msErrorDescription = ""
            mbConnectionFailed = False

            ' Validation runs in order and the first missing value sets the code: ConnectTo -201,
            ' ServerClientName -202, RequestType -203, and an empty pipe name -204, which happens
            ' when ConnectTo was set to "".
            If msConnectTo.Length = 0 Then
                iErr = -201
                msErrorDescription = "ConnectTo value is missing."
            ElseIf msServerClientName.Length = 0 Then
                iErr = -202
                msErrorDescription = "Client value is missing."
            ElseIf msRequestType.Length = 0 Then
                iErr = -203
                msErrorDescription = "RequestType value is missing."
            ElseIf msPipeName.Length = 0 Then
                iErr = -204
                msErrorDescription = "ConnectTo value is invalid: " & msConnectTo
            End If

            If iErr = 0 Then
                Try
                    ' "." names the local machine, so only a server on this computer can be
                    ' reached.
                    uClient = New NamedPipeClientStream(".", msPipeName, PipeDirection.InOut, PipeOptions.None)
                    ' Set right after construction so the cleanup below calls Close only on a
                    ' stream that exists, even when Connect then throws.
                    bInvoked = True

                    ' Waits at most 500 milliseconds for the server; a timeout or any other
                    ' connect error gives -101 and sets ConnectionFailed.
                    uClient.Connect(500)

                Catch ex As Exception
                    mbConnectionFailed = True
                    iErr = -101
                    msErrorDescription = "Unable to connect to the server " & msConnectTo & ". " & ex.ToString
                End Try
            End If

            If iErr = 0 Then
                Try
                    uOioStream = New StreamString(uClient)
                    If uOioStream.ReadString = "I am " & msPipeName Then
                        Dim sNoWait As String
                        If bNoWait = True Then
                            ' The Chr(0) ends the wait marker, so a waiting request begins with a
                            ' bare Chr(0) and a no-wait request with "NOWAIT" and Chr(0).
                            sNoWait = "NOWAIT" & Chr(0)
                        Else
                            sNoWait = Chr(0)
                        End If
                        ' The frame body is the marker, this process's main module file name, the
                        ' target client, the request type and the command, with ":" between the
                        ' last four, e.g. Chr(0) & "oadbook.exe:oacal:api:cmd".
                        uOioStream.WriteString(sNoWait & Process.GetCurrentProcess.MainModule.ModuleName & ":" & msServerClientName & ":" & msRequestType & ":" & sCommand)
                        If bNoWait = False Then
                            ' With NOWAIT no reply is read and Result stays "" from the send
                            ' path's reset.
                            msResult = uOioStream.ReadString
                        End If
                    Else
                        iErr = -103
                        msErrorDescription = "AccPipeClient: Unable to verify the server " & msConnectTo & "."
                    End If
                Catch ex As Exception
                    iErr = -102
                    msErrorDescription = "AccPipeClient: Unable to read from the server " & msConnectTo & ". " & ex.ToString
                End Try
            End If

            ' The pipe is closed on every path, after success or after failure, and errors while
            ' closing are ignored so they do not replace the code already set.
            Try
                If bInvoked Then
                    uClient.Close()
                End If
            Catch ex As Exception
            End Try
            uOioStream = Nothing
            uClient = Nothing

        Catch ex As Exception
            msErrorDescription = "AccPipeClient: Unable to execute command. " & ex.ToString
            iErr = -501
        End Try
        Return iErr
    End Function

    ''' <summary>
    ''' Frames each string as a two-byte length, high byte first, followed by that many bytes of
    ''' UTF-16 little-endian text without a byte order mark.
    ''' </summary>
    Private Class StreamString

        Private ioStream As Stream
        Private streamEncoding As UnicodeEncoding

        Public Sub New(ioStream As Stream)
            Me.ioStream = ioStream
            ' Little-endian with no BOM, so each character is two bytes and a string's frame is
            ' twice its length plus two.
            streamEncoding = New UnicodeEncoding(False, False)
        End Sub

        Public Function ReadString() As String
            Dim len As Integer

            ' ReadByte gives -1 at end of stream, which makes len -256, so a closed pipe returns
            ' "" instead of a wrong length.
            len = ioStream.ReadByte * 256
            If len >= 0 Then
                ' The second byte is the low part: bytes 1 and 44 give 1*256+44 = 300.
                len = len + ioStream.ReadByte
                If len > 0 Then
                    Dim inBuffer = Array.CreateInstance(GetType(Byte), len)
                    ' A pipe read may return fewer bytes than asked: read until the stated length has come.
                    Dim iGot As Integer = 0, iRead As Integer
                    Do While iGot < len
                        iRead = ioStream.Read(inBuffer, iGot, len - iGot)
                        ' A zero or negative read means the stream ended; the loop stops and the
                        ' bytes not yet filled stay zero before decoding.
                        If iRead <= 0 Then Exit Do
                        iGot += iRead
                    Loop
                    Return streamEncoding.GetString(inBuffer)
                Else
                    Return ""
                End If
            Else
                Return ""
            End If
        End Function

        Public Function WriteString(outString As String) As Integer
            Dim outBuffer As Byte() = streamEncoding.GetBytes(outString)
            Dim len As Integer = outBuffer.Length
            If len > UInt16.MaxValue Then
                len = CType(UInt16.MaxValue, Integer)
            End If
            ' A 300-byte body writes 300\256 = 1 and then 300 And 255 = 44, which ReadString joins
            ' back into 300.
            ioStream.WriteByte(CType(len \ 256, Byte))
            ioStream.WriteByte(CType(len And 255, Byte))
            ioStream.Write(outBuffer, 0, outBuffer.Length)
            ioStream.Flush()

            ' The count includes the two header bytes.
            Return outBuffer.Length + 2
        End Function


    End Class

End Class


''' <summary>
''' Sets the calendar target: the title check is turned off while the window check is on, and it
''' needs a visible window of "oacal.exe" with that exact title.
''' </summary>
Public Class AccPipeClientToCal
    Inherits AccPipeClient
    Sub New()
        MyBase.ServerClientName = "oacal"
        MyBase.mbCheckServerAppTitle = False
        MyBase.msServerAppTitle = "Office Accelerator Calendar"
        MyBase.mbCheckServerWindowText = True
        MyBase.msServerWindowText = "Office Accelerator Calendar"
        MyBase.mbServerWindowMustBeVisible = True
        MyBase.msServerWindowAppModule = "oacal.exe"
        ' Set last; it also derives the pipe name "oapipecal".
        MyBase.ConnectTo = "oacalserver"
    End Sub
End Class

''' <summary>
''' Fields only, with no logic here.
''' </summary>
Public Class AccPrintPBOptions
    Public bBold As Boolean
    Public bPerPage As Boolean
    Public bKeep As Boolean
    Public SortedByName As Boolean
    Public SortedByCompany As Boolean
    Public SortedByLastName As Boolean
    Public SortedByFirstName As Boolean
    Public bAlphaP As Boolean
    Public bAlphaH As Boolean
    Public AddressMode As Integer
    Public bAType As Boolean
    Public bACounty As Boolean
    Public bBlankPhones As Boolean
    Public bOwner As Boolean
    Public PhoneMode As Integer
    Public bEmail2 As Boolean
    Public bWeb As Boolean
    Public bCustom As Boolean
    Public bCat As Boolean
    Public bNotesPublic As Boolean
    Public bNotesPersonal As Boolean
    Public bEntered As Boolean
    Public bEdited As Boolean
    Public bFolders As Boolean
    Public bFirstEntry As Boolean
    Public bLastEntry As Boolean
    Public bPhoneRight As Boolean
    Public bLines As Boolean
    Public AlphaChar As String
End Class


Public Class AccSettingsPaste

    ''' <summary>
    ''' Count_All is -1 and the named counts follow as 0, 1 and 2, which matches the Min and Max
    ''' constants used by the setters.
    ''' </summary>
    Enum accPBPasteCount_Enum
        Count_All = -1
        Count_0
        Count_1
        Count_2
    End Enum

    Private miAddressCount As accPBPasteCount_Enum
    Private miPhoneCount As accPBPasteCount_Enum
    Private miEmailCount As accPBPasteCount_Enum
    Private miWebCount As accPBPasteCount_Enum
    Private Const accPBPasteCount_Min As Short = -1
    Private Const accPBPasteCount_Max As Short = 2
    Public Property NameFormat As String
    Property UseDate As Boolean
    Property UseAddressType As Boolean
    Property UsePanels As Boolean
    Property UseFolders As Boolean
    Property UseCategories As Boolean
    Property UsePublicNotes As Boolean
    Property UsePrivateNotes As Boolean
    Property DoMinimize As Boolean

    Property AddressCount As accPBPasteCount_Enum
        Set(value As accPBPasteCount_Enum)
            ' An out-of-range value is dropped without an error, so the old count stays; 5 keeps
            ' whatever was there before.
            If value >= accPBPasteCount_Min AndAlso value <= accPBPasteCount_Max Then
                miAddressCount = value
            End If
        End Set
        Get
            Return miAddressCount
        End Get
    End Property

    Property PhoneCount As accPBPasteCount_Enum
        Set(value As accPBPasteCount_Enum)
            If value >= accPBPasteCount_Min AndAlso value <= accPBPasteCount_Max Then
                miPhoneCount = value
            End If
        End Set
        Get
            Return miPhoneCount
        End Get
    End Property

    Property EmailCount As accPBPasteCount_Enum
        Set(value As accPBPasteCount_Enum)
            If value >= accPBPasteCount_Min AndAlso value <= accPBPasteCount_Max Then
                miEmailCount = value
            End If
        End Set
        Get
            Return miEmailCount
        End Get
    End Property

    Property WebCount As accPBPasteCount_Enum
        Set(value As accPBPasteCount_Enum)
            If value >= accPBPasteCount_Min AndAlso value <= accPBPasteCount_Max Then
                miWebCount = value
            End If
        End Set
        Get
            Return miWebCount
        End Get
    End Property

    ''' <summary>
    ''' Reads the options string by position, so the order of fields must match SaveToUserSettings;
    ''' if there are fewer fields, the later properties keep their current values.
    ''' </summary>
    Public Sub GetFromUserSettings(uUserSettings As AccPBUserSettingsNet)

        ' On Error Resume Next

        Dim uS As AccPBUserSettingsNet = uUserSettings

        _NameFormat = uS.PasteNameFormat

        Dim sChar As String
        sChar = vbTab

        ' Split on an empty string gives one empty element, so index 0 reads as False and nothing
        ' else changes.
        Dim sL() = Split(uS.PasteOptions, sChar)

        Dim ii As Integer

        For ii = 0 To UBound(sL)
            Select Case ii
                Case 0 : _UseDate = MyStrToBool(sL(ii))
                Case 1 : _UseAddressType = MyStrToBool(sL(ii))
                Case 2 : _UsePanels = MyStrToBool(sL(ii))
                Case 3 : _UseFolders = MyStrToBool(sL(ii))
                Case 4 : _UseCategories = MyStrToBool(sL(ii))
                Case 5 : _UsePublicNotes = MyStrToBool(sL(ii))
                Case 6 : _UsePrivateNotes = MyStrToBool(sL(ii))
                Case 7 : _DoMinimize = MyStrToBool(sL(ii))
                ' Index 8 is skipped on purpose because Save always writes it as "0". Val returns
                ' a Double that is converted to the enum, and the setter's range check then
                ' applies.
                Case 9 : AddressCount = Val(sL(ii))
                Case 10 : PhoneCount = Val(sL(ii))
                Case 11 : EmailCount = Val(sL(ii))
                Case 12 : WebCount = Val(sL(ii))
                ' Covers index 8 and the empty item after the trailing tab that Save writes.
                Case Else
            End Select
        Next ii

        uS = Nothing

    End Sub

    Public Sub SaveToUserSettings(uUserSettings As AccPBUserSettingsNet)

        ' On Error Resume Next

        Dim s As String = ""

        Dim uS As AccPBUserSettingsNet = uUserSettings

        uS.PasteNameFormat = _NameFormat

        Dim sChar As String

        sChar = vbTab

        ' Thirteen fields, each followed by a tab: eight flags as "1" or "0", a fixed "0", then
        ' the four counts as integers, so Count_All is written as "-1".
        s = MyBoolToStr(_UseDate) & sChar & MyBoolToStr(_UseAddressType) & sChar & MyBoolToStr(_UsePanels) & sChar & MyBoolToStr(_UseFolders) & sChar & MyBoolToStr(_UseCategories) & sChar & MyBoolToStr(_UsePublicNotes) & sChar & MyBoolToStr(_UsePrivateNotes) & sChar & MyBoolToStr(_DoMinimize) & sChar & MyBoolToStr(False) & sChar & CInt(miAddressCount).ToString & sChar & CInt(miPhoneCount).ToString & sChar & CInt(miEmailCount).ToString & sChar & CInt(miWebCount).ToString & sChar
        uS.PasteOptions = s

        uS = Nothing
    End Sub

    Private Function MyBoolToStr(ByVal b As Boolean) As String
        Return IIf(b = True, "1", "0").ToString
    End Function

    ''' <summary>
    ''' Only exactly "1" is True, so "true", " 1" or "" all read as False.
    ''' </summary>
    Private Function MyStrToBool(ByVal s As String) As Boolean
        Return (s = "1")
    End Function

    Sub New()
        _NameFormat = ""
    End Sub

End Class
End Namespace
