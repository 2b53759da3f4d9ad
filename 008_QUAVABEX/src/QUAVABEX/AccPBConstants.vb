Namespace QUAVABEX
''' <summary>
''' Return codes, enums and globals the phone book shares. Every "success" code is 0, the value
''' GenericBase.DoAction returns for a good reply (it returns -201 or -202 otherwise).
''' </summary>
Public Module AccPBConstants
    Public Const ERR_NONE As Integer = 0
    Public Const S_OK As Integer = 0
    ''' <summary>The ContactLog type of a plain (non e-mail) log entry.</summary>
    Public Const LogTypeStandard As Integer = DorvaZa.Constants.Log.LogType_Enum.None

    ''' <summary>
    ''' The pipe reply prefixes, as the pipe clients read them: only a reply that starts with
    ''' "ERROR:" is an error.
    ''' </summary>
    Public Const gsFACTORYOKPrefix As String = "OK:"
    Public Const gsFACTORYCANCELPrefix As String = "CANCEL:"
    Public Const gsFACTORYERRORPrefix As String = "ERROR:"

    Public ReadOnly Property appformDbmain As DbmainFrm
        Get
            Return gDbmainFrm
        End Get
    End Property

    Public ReadOnly Property gAppIcon As Icon
        Get
            Return My.Resources.ico101
        End Get
    End Property

    Public Sub ShowDebug(ByVal sMsg As String)
        Debug.WriteLine(sMsg)
    End Sub
End Module

Partial Public Class AccMenuConstants
    ''' <summary>Where a document goes; the values are those of SendOutputTo_Enum.</summary>
    Public Enum OutputDest_Enum
        DEST_Doc = SendOutputTo_Enum.Document
        DEST_DefaultPr = SendOutputTo_Enum.DefaultPrinter
        DEST_OtherPr = SendOutputTo_Enum.OtherPrinter
        DEST_Email = SendOutputTo_Enum.Email
    End Enum
End Class

Public Enum OaApiClientActionResult
    Success = 0
End Enum

Public Enum ApiError
    None = 0
End Enum

Public Enum ApiHttpError
    NoError = 0
End Enum

Public Enum ResultCodes
    Success = 0
    Fault = -1
End Enum

Public NotInheritable Class InterfaceModels
    Private Sub New()
    End Sub
    Public Enum eReturnCode
        SUCCESS = 0
    End Enum
End Class

''' <summary>
''' Text formats of a field; the values are those of DorvaZa's TextFormat_Enum, since all of them
''' are stored in the one Integer FieldTextBox.FieldTextFormat.
''' </summary>
Public Enum Enum_oaTextFormat
    eNormal = DorvaZa.Constants.Field.TextFormat_Enum.AsTyped
    eAllCaps = DorvaZa.Constants.Field.TextFormat_Enum.AllCaps
    eLowercase = DorvaZa.Constants.Field.TextFormat_Enum.Lower
    eProperCase = DorvaZa.Constants.Field.TextFormat_Enum.FirstCaps
    eDollar = DorvaZa.Constants.Field.TextFormat_Enum.Numeric
End Enum

Public Enum FTEXTFORM
    Normal = CInt(Enum_oaTextFormat.eNormal)
End Enum

Public Class FieldBaseClass
    Public Enum FieldFormatEnum
        none = CInt(Enum_oaTextFormat.eNormal)
    End Enum
End Class


''' <summary>The root types of a folder scope (DorvaZa RootType_Enum).</summary>
Public Enum AccFolderControlF
    FAllContacts = DorvaZa.Constants.Folder.RootType_Enum.AllContacts
    FFolder = DorvaZa.Constants.Folder.RootType_Enum.PublicRoot
    FchkPrivate = DorvaZa.Constants.Folder.RootType_Enum.MyPhoneBook
End Enum

''' <summary>How long (seconds) the status bar shows a search message.</summary>
Public Enum MsgIcon
    Search = 4
    Limit = 10
End Enum

Public Enum CloseMatchSearchResultsEnum
    SearchForCloseMatchContactLinks_Success = 0
End Enum

''' <summary>What the calendar edit dialogs return when they ran.</summary>
Public Enum AcceptedFlag
    Accepted = 0
End Enum

''' <summary>ApiPhoneBookDDE.CommandDoneStatus: 0 while a command runs, 1 done, -1 cancelled, -2 failed.</summary>
Public Enum DDECommandStatus
    NONE = 0
End Enum

Public Enum LinkWebsitePageName
    Index = 0
End Enum

Public Enum enumrbButtonThin_Alignment
    Center = 0
    LeftTop = 1
    RightBottom = 2
End Enum

Public NotInheritable Class ActivityLog
    Private Sub New()
    End Sub
    ''' <summary>The activity types of marketing e-mail (DorvaZa ActivityType_Enum).</summary>
    Public Enum Email_Types
        YourDocumentLinkClicked = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.Email_UserLinkClicked
        YourCompWebsiteLinkClicked = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.Email_CompanyLinkClicked
        ForwardToFriendLinkClicked = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.Email_ForwardToFriendLinkClicked
        ReferFriendLinkClicked = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.Email_ReferFriendLinkClicked
        PvcyPolicyLinkClicked = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.Email_PrivacyPolicyLinkClicked
        UnsubscribeLinkClicked = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.Email_UnsubscribeLinkClicked
        ReportSpamLinkClicked = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.Email_ReportSpamLinkClicked
        MessageOpenRead = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.Email_Opened
        OAMktWebsiteLinkClicked = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.Email_MarketingWebsiteLinkClicked
        ReadEmailInBrowserLinkClicked = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.Email_ViewInBrowserLinkClicked
        SocialMediaLinkClicked = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.Email_SocialMediaLinkClicked
        SentEmailByForward = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.OtherEmail_ForwardedToFriend
        SentEmailByRefer = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.OtherEmail_ReferredFriend
        SentEmailReportSpam = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.OtherEmail_ReportedSpam
        SentEmailByNewSubscribe = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.Website_NewSubscriber
        SentEmailUnsubscribe = DorvaZa.Constants.EmActivityLog.ActivityType_Enum.Website_Unsubscribed
    End Enum
End Class

Public NotInheritable Class CAppEnums
    Private Sub New()
    End Sub
    ''' <summary>The status of a sent e-mail (DorvaZa EmSentEmail.Status_Enum).</summary>
    Public Enum ROTemailSentStatus
        Delivered = DorvaZa.Constants.EmSentEmail.Status_Enum.SendSuccess
        Failed = DorvaZa.Constants.EmSentEmail.Status_Enum.SendFailed
        Bounced = DorvaZa.Constants.EmSentEmail.Status_Enum.Bounced
        BadAddress = DorvaZa.Constants.EmSentEmail.Status_Enum.BadAddress
    End Enum
End Class
End Namespace
