' Asks a separately running phone book program, over AccPipeClientToPB, to look up or report a
' contact, using text commands made of a verb and an argument. Each public method opens its own
' pipe client, sends commands in sequence and stops at the first nonzero result. It returns that
' code and leaves a message in ErrorDescription. Replies are expected to start with "OK:", and
' only the text after it is used.
Option Compare Binary
Option Explicit On

Namespace QUAVABEX
Public Class AccCommandPB

#Region " Private data members "

    Private msErrorDescription As String

    Private Const DDEPB_LOOKUPCONTACT As String = "LOOKUPCONTACT"
    Private Const DDEPB_VISIBLE As String = "VISIBLE"
    Private Const DDEPB_GETSR As String = "GETSR"
    Private Const DDEPB_MISC As String = "MISC"

#End Region

#Region " Properties "
    Public ReadOnly Property ErrorDescription() As String
        Get
            ErrorDescription = msErrorDescription
        End Get
    End Property
#End Region
#Region " Public Methods "

    Public Function LookupContact(ByVal sEntryID As String) As Integer

        On Error GoTo ErrHandler

        Dim lRet As Integer
        Dim DDEPBPipeClient As AccPipeClientToPB

        msErrorDescription = ""
        lRet = 0

        DDEPBPipeClient = New AccPipeClientToPB
        With DDEPBPipeClient

            If lRet = 0 Then
                ' A failed send is reported as -78 with the client's own description appended;
                ' runtime errors go to ErrHandler and return -32.
                lRet = .ExecuteAPICommand(DDEPB_LOOKUPCONTACT & " " & sEntryID)
                If lRet <> 0 Then
                    msErrorDescription = "Unable to search the Office Accelerator Phone Book." & vbNewLine &
                            "Make sure it is running and on the main search screen, then try again." & vbNewLine & .ErrorDescription
                    lRet = -78
                End If
            End If

            If lRet = 0 Then
                ' Asks the phone book to show itself only after the lookup succeeded. The return
                ' value of this call is not used, so LookupContact still returns 0 from here.
                .ExecuteAPICommandNoWait(DDEPB_VISIBLE)
            End If

        End With
        DDEPBPipeClient = Nothing

ExitHere:
        On Error Resume Next
        LookupContact = lRet
        Exit Function

ErrHandler:
        msErrorDescription = "Unable to look up the contact." & vbNewLine & Err.Description
        lRet = -32
        Resume ExitHere

    End Function

    Public Function GetSelectedContact(ByVal sAccountName As String, ByRef sEntryID As String, ByRef sFirstName As String, ByRef sLastName As String, ByRef sCompany As String) As Integer

        On Error GoTo ErrHandler

        Dim lRet As Integer
        Dim DDEFBPipeClient As AccPipeClientToPB
        Dim sTemp As String

        lRet = 0
        sTemp = ""
        msErrorDescription = ""
        sEntryID = ""
        sFirstName = ""
        sLastName = ""
        sCompany = ""

        DDEFBPipeClient = New AccPipeClientToPB
        With DDEFBPipeClient

            ''Get account name
            If lRet = 0 Then
                ' The account check runs first, so contact fields are read only when the phone
                ' book uses the same account. Names are compared case-insensitively, and a
                ' mismatch returns -44.
                lRet = .ExecuteAPICommand(DDEPB_MISC & " ACCOUNT")
                If lRet <> 0 Then
                    msErrorDescription = "Unable to search the Office Accelerator Phone Book." & vbNewLine &
                            "Make sure it is running and on the main search screen, then try again." & vbNewLine & .ErrorDescription
                    lRet = -78
                Else
                    sTemp = myStripPrefix(.Result)
                    If sTemp.ToUpper() <> sAccountName.ToUpper() Then
                        lRet = -44
                        msErrorDescription = "The Phone Book is not logged into the same account."
                    End If
                End If
            End If

            ''Get entry id.
            If lRet = 0 Then
                ' Each GETSR field request runs only if every earlier step returned 0; a failure
                ' here returns the client's own code and sets no message in this class.
                lRet = .ExecuteAPICommand(DDEPB_GETSR & " EID")
                If lRet = 0 Then
                    sEntryID = myStripPrefix(.Result)
                End If
            End If

            ''Get First name
            If lRet = 0 Then
                lRet = .ExecuteAPICommand(DDEPB_GETSR & " FIRST")
                If lRet = 0 Then
                    sFirstName = myStripPrefix(.Result)
                End If
            End If

            ''Get Last name
            If lRet = 0 Then
                lRet = .ExecuteAPICommand(DDEPB_GETSR & " LAST")
                If lRet = 0 Then
                    sLastName = myStripPrefix(.Result)
                End If
            End If

            ''Get Company name
            If lRet = 0 Then
                lRet = .ExecuteAPICommand(DDEPB_GETSR & " COMPANY")
                If lRet = 0 Then
                    sCompany = myStripPrefix(.Result)
                End If
            End If

        End With
        DDEFBPipeClient = Nothing

ExitHere:
        On Error Resume Next
        ' Any nonzero result clears all output fields, so a caller never receives a partly filled
        ' contact.
        If lRet <> 0 Then
            sEntryID = ""
            sFirstName = ""
            sLastName = ""
            sCompany = ""
        End If
        GetSelectedContact = lRet
        Exit Function

ErrHandler:
        msErrorDescription = "Unable to look up the contact." & vbNewLine & Err.Description
        lRet = -32
        Resume ExitHere

    End Function

#End Region
#Region " Private Methods "

    ''' <summary>
    ''' "OK:Smith" gives "Smith". Any reply without that exact prefix, or Nothing, gives an empty
    ''' string, which in the account check fails to match a non-empty account name.
    ''' </summary>
    Private Function myStripPrefix(ByVal s As String) As String
        If Not String.IsNullOrEmpty(s) AndAlso s.StartsWith("OK:") Then
            myStripPrefix = s.Substring(3)
        Else
            myStripPrefix = ""
        End If
    End Function
#End Region
End Class
End Namespace
