' Collects the fixed strings used to form and read hyperlink commands in the program's HTML
' panels: the "#acc" prefix, the "?" separator before the data, key prefixes naming entry, data,
' parameter and owner values, and the command words themselves. The command words fall into groups
' for contact panels and their edit screens, referral and document links, datasheets, and the
' calendar with its tasks, appointments, categories and day colors. The module holds only
' constants, so nothing here depends on call order or shared state.
Namespace QUAVABEX
Module modHTMLConst

    'Command prefix after the leading hyperlink hard url "#".  After then is the chosen command which is 
    'parsed for the tail command and set of [[Key=Value]] options.

    Public Const rbWebBrowserHTMLCommand_Prefix As String = "#acc"
    ''' <summary>
    ''' Each key prefix below already ends in "=", so a value is written straight after it; for
    ''' example the entry prefix followed by 42 gives "EID=42", and this separator in front of that
    ''' gives "?EID=42".
    ''' </summary>
    Public Const rbWebBrowserHTMLCommand_DataSep As String = "?"
    Public Const rbWebBrowserHTMLCommand_EntryIDPrefix As String = "EID="
    Public Const rbWebBrowserHTMLCommand_DataIDPrefix As String = "DataID="
    Public Const rbWebBrowserHTMLCommand_ParamPrefix As String = "Param="
    Public Const rbWebBrowserHTMLCommand_OwnerUidPrefix As String = "Owner="

    'The below commands are appended to the rbWebBrowserHTMLCommand_Prefix.
    Public Const rbWebBrowserHTMLCommand_Goto As String = "goto"
    ''' <summary>
    ''' "goto" is the leading part of "gotoend", so any check that matches a command by its start
    ''' has to test "gotoend" first or it will take every "gotoend" link for "goto".
    ''' </summary>
    Public Const rbWebBrowserHTMLCommand_GotoEnd As String = "gotoend"


    'Panel HTML Command
    Public Const htmlCommand_ContactEdit As String = "contactedit"
    Public Const htmlCommand_ContactReview As String = "contactreview"
    Public Const htmlCommand_ContactAddressMap As String = "contactmap"
    Public Const htmlCommand_ContactAddressDrive As String = "contactdrive"
    Public Const htmlCommand_ContactPhoneDial As String = "contactdial"

    ''' <summary>
    ''' The four delete commands differ only in the middle word, address, phone, email or web, and
    ''' each ends in "del".
    ''' </summary>
    Public Const htmlCommand_ContactAddressDelete As String = "contactaddressdel"
    Public Const htmlCommand_ContactPhoneDelete As String = "contactphonedel"
    Public Const htmlCommand_ContactEmailDelete As String = "contactemaildel"
    Public Const htmlCommand_ContactWebDelete As String = "contactwebdel"
    Public Const htmlCommand_CopyToClipboard As String = "copytoclip"

    Public Const htmlCommand_ContactShowPanel As String = "contactshowpanel"
    Public Const htmlCommand_ContactSendEmail As String = "contactsendemail"
    Public Const htmlCommand_OpenHyperlink As String = "openhyperlink"

    Public Const htmlCommand_BingSearch As String = "bingsearch"
    Public Const htmlCommand_GoogleSearch As String = "googlesearch"

    Public Const htmlCommand_Details As String = "setdetails"
    Public Const htmlCommand_Links As String = "setlink"

    Public Const htmlCommand_ContactDataSheet As String = "contactdatasheet"
    Public Const htmlCommand_ContactMarketing As String = "contactmarketing"
    Public Const htmlCommand_ContactIntel As String = "contactintel"

    Public Const htmlCommand_ContactMailingLists As String = "contactmailinglist"
    Public Const htmlCommand_ContactFolders As String = "contactfolders"
    Public Const htmlCommand_ContactCats As String = "contactcats"
    Public Const htmlCommand_ContactClass As String = "contactclass"

    Public Const htmlCommand_ContactReferrals As String = "contactrefs"
    Public Const htmlCommand_ContactLinkFind As String = "contactlinkfind"
    Public Const htmlCommand_ReferralLinkFind As String = "referrallinkfind"
    Public Const htmlCommand_ReferralLinkDelete As String = "referrallinkdelete"

    Public Const htmlCommand_ContactActions As String = "contactactions"

    Public Const htmlCommand_ContactNotes As String = "contactnotes"
    Public Const htmlCommand_ContactPriNotes As String = "contactprinotes"

    Public Const htmlCommand_ContactPanels As String = "contactpanels"

    Public Const htmlCommand_ContactLog As String = "contactlog"
    Public Const htmlCommand_ContactLinks As String = "contactlinks"

    Public Const htmlCommand_ContactSentEmails As String = "contactsentemails"
    Public Const htmlCommand_ContactDocLinks As String = "contactdoclinks"

    Public Const htmlCommand_FindEids As String = "findeids"

    ''' <summary>
    ''' Edit commands mostly share their tail with a contact view command, as "editnotes" with
    ''' "contactnotes" and "editcats" with "contactcats", but the mailing list pair breaks this,
    ''' "editmailing" against "contactmailinglist".
    ''' </summary>
    Public Const htmlCommand_EditMailingLists As String = "editmailing"
    Public Const htmlCommand_EditFolders As String = "editfolders"
    Public Const htmlCommand_EditCats As String = "editcats"

    Public Const htmlCommand_EditWebsiteContactLinks As String = "editwebsitecontactlinks"


    ''' <summary>
    ''' These two and the earlier "referrallinkfind" and "referrallinkdelete" are separate commands;
    ''' "deletereferrallink" and "referrallinkdelete" hold the same words in another order, so they
    ''' must not be treated as one.
    ''' </summary>
    Public Const htmlCommand_NewReferralLink As String = "newreferrallink"
    Public Const htmlCommand_DeleteReferralLink As String = "deletereferrallink"

    Public Const htmlCommand_ShowBouncedEmailDetail As String = "showbouncedemaildetail"

    'send email stuff
    Public Const htmlCommand_ViewSentEmail As String = "viewsentemail"

    Public Const htmlCommand_EditNotes As String = "editnotes"
    Public Const htmlCommand_EditPriNotes As String = "editprinotes"

    Public Const htmlCommand_EditFields As String = "editfields"

    'Log
    Public Const htmlCommand_EditLogs As String = "editlogs"

    'Intel
    Public Const htmlCommand_EditIntels As String = "editintels"

    'Links
    Public Const htmlCommand_EditLinks As String = "editlinks"

    'Doc Links
    Public Const htmlCommand_EditDocLinks As String = "editdoclinks"

    'Web Datasheet and various view commands
    Public Const htmlCommand_DataSheetEdit As String = "dsedit"
    'Display only view
    Public Const htmlCommand_DataSheetUser As String = "dsuser"
    ''' <summary>
    ''' The datasheet has three modes, edit, display only and select, whose values share the "ds"
    ''' start.
    ''' </summary>
    Public Const htmlCommand_DataSheetSelect As String = "dsselect"

    'Day Colors
    Public Const htmlCommand_CalDayColorsEdit As String = "actdaycolorsedit"
    Public Const htmlCommand_CalDayColorsItemEdit As String = "actdaycolorsitemedit"


    'Datasheet command
    'Edit whatever day is 'today'
    Public Const htmlCommand_CalEditToday As String = "acttoday"
    'Edit specific day, passed as date=yymmdd
    Public Const htmlCommand_CalEditDate As String = "actdate"
    'Edit view only calendar, no editing.
    Public Const htmlCommand_CalUser As String = "actuser"
    ''' <summary>
    ''' Calendar views and lookups start with "act", like the day color commands above; "calnewitem"
    ''' below does not.
    ''' </summary>
    Public Const htmlCommand_CalSelect As String = "actselect"

    Public Const htmlCommand_CalLookupContact As String = "actlookup"

    Public Const htmlCommand_CalNewItem As String = "calnewitem"

    'calItem package
    Public Const htmlCommand_CalTaskEdit As String = "taskedit"
    Public Const htmlCommand_CalTaskNew As String = "tasknew"
    Public Const htmlCommand_CalTaskSort As String = "tasksort"
    Public Const htmlCommand_CalApptEdit As String = "apptedit"
    Public Const htmlCommand_CalApptNew As String = "apptnew"

    Public Const htmlCommand_CalAllDayEdit As String = "alldayedit"
    Public Const htmlCommand_CalAllDayNew As String = "alldaynew"

    ''' <summary>
    ''' Three choices for which appointment columns show, all, used or none, differing only after
    ''' "columnappt".
    ''' </summary>
    Public Const htmlCommand_ColumnApptShowAll As String = "columnapptall"
    Public Const htmlCommand_ColumnApptShowUsed As String = "columnapptused"
    Public Const htmlCommand_ColumnApptShowNone As String = "columnapptnone"

    Public Const htmlCommand_CalCatNew As String = "calcatnew"
    Public Const htmlCommand_CalCatEdit As String = "calcatedit"
    Public Const htmlCommand_CalCatSelect As String = "calcatselect"
    Public Const htmlCommand_CalCatClose As String = "calcatclose"
    ''' <summary>
    ''' Categories and day color keys use the same set of new, edit, select, inactive show and
    ''' inactive hide commands; only categories also have a close command.
    ''' </summary>
    Public Const htmlCommand_CalCatInactiveShow As String = "calcatinactiveshow"
    Public Const htmlCommand_CalCatInactiveHide As String = "calcatinactivehide"

    Public Const htmlCommand_DayColorKeyNew As String = "daycolorkeynew"
    Public Const htmlCommand_DayColorKeyEdit As String = "daycolorkeyedit"
    Public Const htmlCommand_DayColorKeySelect As String = "daycolorkeyselect"
    Public Const htmlCommand_DayColorKeyInactiveShow As String = "daycolorkeyinactiveshow"
    Public Const htmlCommand_DayColorKeyInactiveHide As String = "daycolorkeyinactivehide"


    ''' <summary>
    ''' Two commands for document links, one named for the file and one for its path.
    ''' </summary>
    Public Const htmlCommand_DocLinkOpenFile As String = "docopenfile"
    Public Const htmlCommand_DocLinkOpenPath As String = "docopenpath"

End Module
End Namespace
