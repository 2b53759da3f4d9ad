''' <summary>
''' Each server has a pipe name and a separate name used when opening the pipe. Add or change both
''' together. Friend keeps these visible only inside this assembly.
''' </summary>
Module AccPipeConst2

    'Direct Server call ONLY
    Friend Const AccPipeServer_PhoneBook As String = "oapipepb"
    'Direct Server call ONLY
    Friend Const AccPipeServer_Calendar As String = "oapipecal"
    'Server process
    Friend Const AccPipeServer_SyncMSO As String = "oapipesyncmso"
    'Server process
    Friend Const AccPipeServer_Admin As String = "oapipeadmin"
    'Server process
    Friend Const AccPipeServer_SELVENO As String = "oapipecst"
    'Server process
    Friend Const AccPipeServer_QuickNotes As String = "oapipeqnotes"
    'Server process
    Friend Const AccPipeServer_EmailClient As String = "oapipeemailclient"

    'Open Pipe calls done on one of the below 
    Friend Const AccPipeServer_ConnectToName_PhoneBook As String = "oapbserver"
    Friend Const AccPipeServer_ConnectToName_Calendar As String = "oacalserver"
    Friend Const AccPipeServer_ConnectToName_SyncMSO As String = "oasyncmsoserver"
    Friend Const AccPipeServer_ConnectToName_Admin As String = "oaadminserver"
    Friend Const AccPipeServer_ConnectToName_SELVENO As String = "oacstserver"
    Friend Const AccPipeServer_ConnectToName_QuickNotes As String = "oaqnotesserver"
    Friend Const AccPipeServer_ConnectToName_EmailClient As String = "oaemailclientserver"

    ''' <summary>
    ''' Client names, kept apart from the server names above.
    ''' </summary>
    Friend Const AccPipeClient_MSWord As String = "msword"
    Friend Const AccPipeClient_WordPerfect As String = "wordperfect"

End Module
