Namespace QUAVABEX
Public NotInheritable Class PBSearchScope

    Private Sub New()
    End Sub

    ''' <summary>
    ''' A list or folder ID always qualifies. A root ID qualifies only for the public, private or
    ''' all-contacts root. Anything else returns False.
    ''' </summary>
    Public Shared Function ScopeIDIsSearchable(Optional ByVal sScopeID As String = "") As Boolean
        ' Returns true if the ScopeID is a valid value
        ' (or not specified) for searching.
        ' Only valid if it is folder unique ID will we search.
        ' (Phone Book (Contacts) search only; doesn't apply to
        ' Appointment and Task search)
    
        Dim sRootID As String
        Dim nRoot As Integer
        
        ' Errors are skipped, so the result stays False unless one of the branches below sets it.
        On Error Resume Next
    
        If AccFolderUniqueID.IsListUniqueID(sScopeID) Then
            ScopeIDIsSearchable = True
        ElseIf AccFolderUniqueID.IsFolderUniqueID(sScopeID) Then
            ScopeIDIsSearchable = True
        ElseIf AccFolderUniqueID.IsRootUniqueID(sScopeID) Then
            sRootID = ""
            AccFolderUniqueID.ParseRootUniqueID(sScopeID, sRootID, nRoot)
            Select Case nRoot
                Case AccFolderControlF.FFolder    ' Public
                    ScopeIDIsSearchable = True
                Case AccFolderControlF.FchkPrivate    ' Private
                    ScopeIDIsSearchable = True
                Case AccFolderControlF.FAllContacts
                    ScopeIDIsSearchable = True
            End Select
    
        End If
        
    End Function    ' ScopeIDIsSearchable

    ' This function answers if the scope is all contacts. It will be the root
    ' unique ID starting with FolderDef.FOLDER_ROOT and AccFolderControlF.FAllContacts.
    Public Shared Function ScopeIDIsAllContacts(ByVal sScopeID As String) As Boolean
        On Error Resume Next

        ScopeIDIsAllContacts = False
        ' List and folder IDs are tested first, so they never reach root parsing. Their empty
        ' branches keep the result False.
        If AccFolderUniqueID.IsListUniqueID(sScopeID) Then
        ElseIf AccFolderUniqueID.IsFolderUniqueID(sScopeID) Then
        ElseIf AccFolderUniqueID.IsRootUniqueID(sScopeID) Then
            Dim sRootID As String = ""
            Dim nRoot As Integer
            AccFolderUniqueID.ParseRootUniqueID(sScopeID, sRootID, nRoot)
            If nRoot = AccFolderControlF.FAllContacts Then
                ScopeIDIsAllContacts = True
            End If
        End If

    End Function
    
End Class   ' class PBSearchScope
End Namespace
