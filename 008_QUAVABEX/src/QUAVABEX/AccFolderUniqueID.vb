' Builds and takes apart composite text ids for roots, folders and lists. A root is '<id>/<type>',
' a folder is '<rootid>/<roottype>:<folderid>/<foldertype>', and a list appends ';<listid>' to a
' folder id. The Is* checks classify an id only by which separators it contains. The Parse*
' methods split at the first ':' or ';' and pass each half to ParseRootUniqueID, which splits at
' the first '/' and converts the type with CInt. Nothing is stored between calls.
Namespace QUAVABEX
Public NotInheritable Class AccFolderUniqueID
    ''' <summary>
    ''' This is the shared root id of the all-contacts, shared and public roots; only the type after
    ''' the slash (0, 1 or 2) tells them apart.
    ''' </summary>
    Private Const NullGuid As String = "{00000000-0000-0000-0000-000000000000}"

    Private Sub New()
    End Sub

    Public Shared Function ListUniqueID(ByVal sFolderUniqueID As String, ByVal sListID As String) As String
        ' The ';' joiner is what IsListUniqueID and both ParseListUniqueID overloads look for.
        ' IsListUniqueID also requires the folder part to contain ':'.
        Return String.Format("{0};{1}", sFolderUniqueID, sListID)
    End Function

    Public Shared Function MyPBRootUniqueID(ByVal sUserID As String) As String
        Return String.Format("{0}/100", sUserID)
    End Function

    Public Shared Function MyFoldersRootUniqueID(ByVal sUserID As String) As String
        Return String.Format("{0}/201", sUserID)
    End Function

    Public Shared Function AllContactsRootUniqueID() As String
        Return String.Format("{0}/0", NullGuid)
    End Function

    Public Shared Function PublicFoldersRootUniqueID() As String
        Return String.Format("{0}/2", NullGuid)
    End Function

    Public Shared Function FolderUniqueID(ByVal sRootID As String, ByVal iRootType As Integer, ByVal sFolderID As String, ByVal iFolderType As Integer) As String
        ' Example: FolderUniqueID("u1", 201, "f7", 300) gives "u1/201:f7/300", which the
        ' five-argument ParseFolderUniqueID turns back into u1, 201, f7 and 300.
        Return String.Format("{0}/{1}:{2}/{3}", sRootID, iRootType, sFolderID, iFolderType)
    End Function

    Public Shared Function UserDefinedFolderUniqueID(ByVal sRootID As String, ByVal iRootType As Integer, ByVal sFolderID As String) As String
        ' Same shape as FolderUniqueID with the folder type fixed at 300, matching
        ' MyFolderUniqueID, PublicFolderUniqueID and SharedFolderUniqueID.
        Return String.Format("{0}/{1}:{2}/300", sRootID, iRootType, sFolderID)
    End Function

    Public Shared Function SharedFoldersRootUniqueID() As String
        Return String.Format("{0}/1", NullGuid)
    End Function

    Public Shared Function MyFolderUniqueID(ByVal sUserID As String, sFolderID As String) As String
        Return String.Format("{0}/201:{1}/300", sUserID, sFolderID)
    End Function

    Public Shared Function PublicFolderUniqueID(ByVal sFolderID As String) As String
        Return String.Format("{0}/2:{1}/300", NullGuid, sFolderID)
    End Function

    Public Shared Function SharedFolderUniqueID(ByVal sFolderID As String) As String
        Return String.Format("{0}/1:{1}/300", NullGuid, sFolderID)
    End Function

    Public Shared Function IsRootUniqueID(ByVal id As String) As Boolean
        ' Any non-null id without ':' passes, even text that has no '/'.
        Return id IsNot Nothing AndAlso id.Contains(":") = False
    End Function

    Public Shared Function IsMyPBRootUniqueID(ByVal id As String) As Boolean
        ' Matches MyPBRootUniqueID output, such as "u1/100", by its suffix alone.
        Return id IsNot Nothing AndAlso id.Contains(":") = False AndAlso id.EndsWith("/100")
    End Function


    Public Shared Function IsFolderUniqueID(ByVal id As String) As Boolean
        Return id IsNot Nothing AndAlso id.Contains(":") AndAlso id.Contains(";") = False
    End Function

    Public Shared Function IsListUniqueID(ByVal id As String) As Boolean
        Return id IsNot Nothing AndAlso id.Contains(":") AndAlso id.Contains(";")
    End Function

    Public Shared Function ParseFolderUniqueIDFromList(ByVal id As String) As String
        ' Throws on a Nothing id, unlike the Is* checks; a ';' at position 0 counts as absent and
        ' yields Nothing.
        Dim index As Integer = id.IndexOf(";")

        If index > 0 Then
            Return id.Substring(0, index)
        End If

        Return Nothing
    End Function

    Public Shared Function ParseFolderUniqueID(ByVal id As String, ByRef rootid As String, ByRef folderid As String) As Boolean
        ' Splits at the first ':' only, so folderid keeps its '/type' suffix: "u1/201:f7/300"
        ' gives rootid u1/201 and folderid f7/300. The outputs are untouched on False.
        Dim index As Integer = id.IndexOf(":")

        If index > 0 Then
            rootid = id.Substring(0, index)
            folderid = id.Substring(index + 1)
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function ParseFolderUniqueID(id As String, ByRef rootid As String, ByRef folderid As String, ByRef foldertype As Integer) As Boolean
        Dim index As Integer = id.IndexOf(":")

        ' Here the root half stays unparsed while the folder half is split into its id and numeric
        ' type.
        If (index > 0) Then
            rootid = id.Substring(0, index)
            Return ParseRootUniqueID(id.Substring(index + 1), folderid, foldertype)
        End If

        Return False
    End Function


    Public Shared Function ParseFolderUniqueID(ByVal id As String, ByRef rootid As String, ByRef roottype As Integer, ByRef folderid As String, ByRef foldertype As Integer) As Boolean
        Dim index As Integer = id.IndexOf(":")
        If index > 0 Then
            Dim sRoot As String = id.Substring(0, index)
            Dim sFolder As String = id.Substring(index + 1)

            ' The folder half is parsed only after the root half succeeds, so on False rootid and
            ' roottype may already be set.
            If ParseRootUniqueID(sRoot, rootid, roottype) Then
                Return ParseRootUniqueID(sFolder, folderid, foldertype)
            End If
        End If

        Return False
    End Function
    ''' <summary>
    ''' Returns the components needed to retrieve items from a folder using the NG API. Fields are only valid if the method returns true
    ''' </summary>
    ''' <param name="id">the uniqueid</param>
    ''' <param name="rootid">the id of the root</param>
    ''' <param name="roottype">the type of the root</param>
    ''' <param name="folderid">specific id of the folder</param>
    ''' <param name="foldertype">the type of the folder</param>
    ''' <param name="listid">the id of the list</param>
    Public Shared Function ParseListUniqueID(ByVal id As String, ByRef rootid As String, ByRef roottype As Integer, ByRef folderid As String, ByRef foldertype As Integer, ByRef listid As String) As Boolean
        Dim index As Integer = id.IndexOf(":")
        If index > 0 Then
            Dim sRoot As String = id.Substring(0, index)
            Dim sFolder As String = id.Substring(index + 1)
            ' The ';' is searched only after the first ':', so "u1/201:f7/300;L9" yields folder
            ' part f7/300 and list id L9.
            Dim indexList As Integer = sFolder.IndexOf(";")
            If indexList > 0 Then
                ' listid is assigned before either half is validated, so it can be set even when
                ' the method returns False.
                listid = sFolder.Substring(indexList + 1)
                sFolder = sFolder.Substring(0, indexList)
                If ParseRootUniqueID(sRoot, rootid, roottype) Then
                    Return ParseRootUniqueID(sFolder, folderid, foldertype)
                End If
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns the components needed to retrieve items from a list
    ''' </summary>
    ''' <param name="id">the candidate list unique id to be check</param>
    ''' <param name="sUniqueFolderID">the outcome unique folder id</param>
    ''' <param name="listid">the outcome list id</param>
    ''' <returns>true if the input could be decomposed into a unique folder id and a list id, false otherwise</returns>
    Public Shared Function ParseListUniqueID(ByVal id As String, ByRef sUniqueFolderID As String, ByRef listid As String) As Boolean
        Dim indexList As Integer = id.IndexOf(";")
        If indexList > 0 Then
            ' Splits at the first ';' without checking the folder part, so any text before it is
            ' accepted.
            sUniqueFolderID = id.Substring(0, indexList)
            listid = id.Substring(indexList + 1)
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function ParseRootUniqueID(ByVal id As String, ByRef rootid As String, ByRef roottype As Integer) As Boolean
        Dim index As Integer

        index = id.IndexOf("/")
        ' A '/' at position 0 returns False, because the test requires a non-empty root id.
        If index > 0 Then
            rootid = id.Substring(0, index)
            ' CInt raises an exception, rather than returning False, when the text after the first
            ' slash is not a number.
            roottype = CInt(id.Substring(index + 1))
            Return True
        End If

        Return False
    End Function
End Class
End Namespace
