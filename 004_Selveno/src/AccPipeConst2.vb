Option Strict On
Option Explicit On

''' <summary>
''' Pipe server names, plus the ConnectToName each connecting client gives. Each ConnectToName
''' is its server name with "pipe" removed and "server" added: "oapipecal" becomes
''' "oacalserver", and "oapipeqnotes" becomes "oaqnotesserver". Keep that pairing when adding a
''' server. Every name must stay unique, or two programs could not be told apart. The msword and
''' wordperfect values name clients, not servers, and have no ConnectToName.
''' </summary>
Module AccPipeConst2
    ''' <summary>
    ''' Indicates the named pipe server is for the Phone Book.
    ''' </summary>
    Friend Const AccPipeServer_PhoneBook As String = "oapipepb"

    ''' <summary>
    ''' Indicates the named pipe server is for the Calendar.
    ''' </summary>
    Friend Const AccPipeServer_Calendar As String = "oapipecal"

    ''' <summary>
    ''' Indicates the named pipe server is for the SyncMSO.
    ''' </summary>
    Friend Const AccPipeServer_SyncMSO As String = "oapipesyncmso"

    ''' <summary>
    ''' Indicates the named pipe server is for MeshAdmin to receive IXRERIA information on Edits.
    ''' </summary>
    Friend Const AccPipeServer_Admin As String = "oapipeadmin"

    ''' <summary>
    ''' Indicates the named pipe server is for the SELVENO Client.
    ''' </summary>
    Friend Const AccPipeServer_SELVENO As String = "oapipecst"

    ''' <summary>
    ''' Indicates the named pipe server is for QuickNotes.
    ''' </summary>
    Friend Const AccPipeServer_QuickNotes As String = "oapipeqnotes"

    ''' <summary>
    ''' Indicates the named pipe server is for EmailClient.
    ''' </summary>
    Friend Const AccPipeServer_EmailClient As String = "oapipeemailclient"

    ''' <summary>
    ''' Indicates to the Sserver the name of the connecting client.
    ''' </summary>
    ''' <remarks>Value is the same as the AccPipeServer but without the "Pipe".</remarks>
    Friend Const AccPipeServer_ConnectToName_PhoneBook As String = "oapbserver"
    ''' <summary>
    ''' Indicates to the Sserver the name of the connecting client.
    ''' </summary>
    ''' <remarks>Value is the same as the AccPipeServer but without the "Pipe".</remarks>
    Friend Const AccPipeServer_ConnectToName_Calendar As String = "oacalserver"
    ''' <summary>
    ''' Indicates to the Sserver the name of the connecting client.
    ''' </summary>
    ''' <remarks>Value is the same as the AccPipeServer but without the "Pipe".</remarks>
    Friend Const AccPipeServer_ConnectToName_SyncMSO As String = "oasyncmsoserver"
    ''' <summary>
    ''' Indicates to the Sserver the name of the connecting client.
    ''' </summary>
    ''' <remarks>Value is the same as the AccPipeServer but without the "Pipe".</remarks>
    Friend Const AccPipeServer_ConnectToName_Admin As String = "oaadminserver"
    ''' <summary>
    ''' Indicates to the Sserver the name of the connecting client.
    ''' </summary>
    ''' <remarks>Value is the same as the AccPipeServer but without the "Pipe".</remarks>
    Friend Const AccPipeServer_ConnectToName_SELVENO As String = "oacstserver"
    ''' <summary>
    ''' Indicates to the Sserver the name of the connecting client.
    ''' </summary>
    ''' <remarks>Value is the same as the AccPipeServer but without the "Pipe".</remarks>
    Friend Const AccPipeServer_ConnectToName_QuickNotes As String = "oaqnotesserver"
    ''' <summary>
    ''' Indicates to the Sserver the name of the connecting client.
    ''' </summary>
    ''' <remarks>Value is the same as the AccPipeServer but without the "Pipe".</remarks>
    Friend Const AccPipeServer_ConnectToName_EmailClient As String = "oaemailclientserver"

    ''' <summary>
    ''' Microsoft Word.
    ''' </summary>
    Friend Const AccPipeClient_MSWord As String = "msword"

    ''' <summary>
    ''' WordPerfect.
    ''' </summary>
    Friend Const AccPipeClient_WordPerfect As String = "wordperfect"

End Module
