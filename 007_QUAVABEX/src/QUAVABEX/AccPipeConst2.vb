' Holds a second set of pipe string constants: seven server names, the seven matching connect-to
' names, and two more client names. The server and connect-to lists pair one to one by suffix; for
' example, Calendar gives "oapipecal" and "oacalserver".
Namespace QUAVABEX
Module AccPipeConst2

    'Pipe servers
    Friend Const AccPipeServer_PhoneBook As String = "oapipepb"
    Friend Const AccPipeServer_Calendar As String = "oapipecal"
    Friend Const AccPipeServer_SyncMSO As String = "oapipesyncmso"
    Friend Const AccPipeServer_Admin As String = "oapipeadmin"
    Friend Const AccPipeServer_SELVENO As String = "oapipecst"
    Friend Const AccPipeServer_QuickNotes As String = "oapipeqnotes"
    Friend Const AccPipeServer_EmailClient As String = "oapipeemailclient"

    'Pipe server vbserver name strings
    Friend Const AccPipeServer_ConnectToName_PhoneBook As String = "oapbserver"
    ''' <summary>
    ''' Each ConnectToName value is "oa", then a short tag, then "server". Adding a server without
    ''' its partner here would break the one-to-one pairing.
    ''' </summary>
    Friend Const AccPipeServer_ConnectToName_Calendar As String = "oacalserver"
    Friend Const AccPipeServer_ConnectToName_SyncMSO As String = "oasyncmsoserver"
    Friend Const AccPipeServer_ConnectToName_Admin As String = "oaadminserver"
    Friend Const AccPipeServer_ConnectToName_SELVENO As String = "oacstserver"
    Friend Const AccPipeServer_ConnectToName_QuickNotes As String = "oaqnotesserver"
    Friend Const AccPipeServer_ConnectToName_EmailClient As String = "oaemailclientserver"

    'Other client names 
    Friend Const AccPipeClient_MSWord As String = "msword"
    Friend Const AccPipeClient_WordPerfect As String = "wordperfect"

End Module
End Namespace
