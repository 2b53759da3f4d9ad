' A Windows form for managing a category tree through a remote API: it adds top-level categories
' and subcategories, deletes them and edits their properties. SetupForm must run first, because it
' checks permission, stores the main form and fills the tree view from that form's category cache.
' After each successful change the form sets CacheChanged, reloads the main form's cache, stores
' the new cache creation date, rebuilds the tree and reselects a related node. A tree node's Name
' holds its category ID, which ValidSelection checks against the cache's CatList.
Imports System.Linq
Imports OaApiClient
Imports OaApiHttpClient

Namespace QUAVABEX
Partial Public Class frmCatNet
        Dim mMainform As DbmainFrm
        ''' <summary>
        ''' Reset to False by each SetupForm call and set to True after each successful create,
        ''' delete or saved property edit.
        ''' </summary>
        Property CacheChanged As Boolean

        ''' <summary>
        ''' Creation date of the cache the tree was last built from. It starts at the default Date,
        ''' so the first SetupForm call always builds the tree.
        ''' </summary>
        Private mdCatCache_CreateDate As Date


        Sub SetupForm(mainform As DbmainFrm)

            ' The permission check throws before any field is touched, so a refused call leaves
            ' the form's state as it was.
            If Not mainform.CategoryCacheNet.CanManageCats Then
                Throw New Exception("You don't have permission to edit categories.")
            End If

            Me.Icon = My.Resources.ico101
            CacheChanged = False


            mMainform = mainform
            ' The tree is rebuilt only when the cache has been replaced since the last build.
            ' Reopening the form against an unchanged cache keeps the existing nodes and
            ' selection.
            If mdCatCache_CreateDate <> mMainform.CategoryCacheNet.CreateUTCDate Then
                mdCatCache_CreateDate = mMainform.CategoryCacheNet.CreateUTCDate
                LoadTreeviewCatCacheNet(mMainform.CategoryCacheNet, Me.tvCat, False, False, False)
            End If
        End Sub

        Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
            ' Any error while hiding is ignored, and the form is only hidden, not closed.
            On Error Resume Next

            Me.Hide()

        End Sub

        Private Function SelectedID() As String

            ' Nothing selected gives an empty ID, which ValidSelection then rejects with its own
            ' message.
            If Me.tvCat.SelectedNode IsNot Nothing Then Return Me.tvCat.SelectedNode.Name Else Return ""
        End Function

        Private Sub cmdDeleteCat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDeleteCat.Click

            ' With errors ignored, execution continues after a failing statement, so the cursor
            ' reset at the end still runs.
            On Error Resume Next

            Cursor.Current = Cursors.WaitCursor
            Me.tvCat.Focus()

            Dim sID As String = SelectedID()
            'Determine that the selection is valid
            Dim ccItem = ValidSelection(sID)
            If ccItem IsNot Nothing Then

                ' The parent ID comes from the cache item before the cache is reloaded, so the
                ' parent can be reselected once the deleted node is gone.
                If oaMsgBoxYesNo(Me, "Are you sure you want to delete the selected category?", "", False, False) Then
                    'Got a valid category selected, so delete it
                    Dim sprntID As String = ccItem.ParentCatID

                    Dim sErr As String = ""
                    ' DeleteCat returns Nothing on failure and puts the reason in sErr.
                    If DeleteCat(sID, sErr) Is Nothing Then
                        'Error
                        oaMsgBox(Me, sErr, "")
                    Else
                        Me.CacheChanged = True

                        ' Storing the new creation date after the reload keeps the next SetupForm
                        ' call from rebuilding the tree a second time.
                        mMainform.LoadCategoryCacheNet(Nothing)
                        mdCatCache_CreateDate = mMainform.CategoryCacheNet.CreateUTCDate
                        LoadTreeviewCatCacheNet(mMainform.CategoryCacheNet, Me.tvCat, False, False, False)
                        'Select the Parent again if possible
                        Dim ahItem = tvCat.Nodes.Find(sprntID, True)
                        ' Find searches all levels by node key and returns an empty array when no
                        ' node has that ID. In that case the selection is left as the rebuild set
                        ' it.
                        If ahItem IsNot Nothing AndAlso (ahItem.Count > 0) Then Me.tvCat.SelectedNode = ahItem(0)
                    End If
                End If
            End If
            Cursor.Current = Cursors.Default
        End Sub

        ''' <summary>
        ''' Returns the CatID reported by the server on success. On an HTTP error, a permission
        ''' denial or an exception it returns Nothing and fills sError.
        ''' </summary>
        Private Function DeleteCat(ByVal sCatID As String, Optional ByRef sError As String = Nothing) As String

            Try
                Dim oReq As New DorvaZa.Cat.DeleteRequest() With {
                        .aid = ApiCredentials.gApiAid,
                        .sid = ApiCredentials.gApiSid,
                        .tzid = TimeZoneInfo.Local.Id
                        }
                oReq.CatID = sCatID

                Dim oClient As New OaApiClient.Cat.Delete(ApiHttpClient.gApiHttpClient)
                If oClient.DoAction(oReq) <> ApiHttpError.NoError Then
                    sError = oClient.HttpError.Message
                    Return Nothing
                End If
                Dim oRes = oClient.ResultObject
                If oRes.PermissionDenied Then
                    sError = "You don't have permission to delete the category."
                    Return Nothing
                End If
                Return oRes.CatID

            Catch ex As Exception
                ' ToString includes the stack trace, and callers show this text to the user as it
                ' is.
                sError = ex.ToString
            End Try
            Return Nothing

        End Function


        Private Sub cmdNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNew.Click
            On Error Resume Next

            NewCategory()

        End Sub

        Private Sub cmdNewSubCat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdNewSubCat.Click
            On Error Resume Next

            Dim sSelected As String = SelectedID()
            ' The selected category becomes the parent. If nothing is selected, NewCategory
            ' receives an empty ID, fails validation and stops after the message.
            NewCategory(sSelected)


        End Sub

        Private Sub cmdProperties_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdProperties.Click

            PropsNet()

        End Sub

        ''' <summary>
        ''' DoEdit does the editing and reports success or failure. The tree is rebuilt only when
        ''' DoEdit reports no error and IsSaved is True, and then the same category is reselected.
        ''' </summary>
        Private Sub PropsNet()
            On Error Resume Next

            Me.tvCat.Focus()
            Dim sSelected As String = SelectedID()
            Dim ccItem = ValidSelection(sSelected)
            If ccItem IsNot Nothing Then

                Cursor.Current = Cursors.WaitCursor
                Dim sError As String = ""

                Dim oEdit As New CatEditPropsHelperApi
                Dim oRes As Integer = oEdit.DoEdit(gDbmainFrm, sSelected)
                Dim bChange As Boolean = False
                If oRes <> ApiHttpError.NoError Then
                    sError = oEdit.ErrorDescription
                Else
                    bChange = oEdit.IsSaved
                End If

                If bChange Then
                    Me.CacheChanged = True

                    mMainform.LoadCategoryCacheNet(Nothing)
                    mdCatCache_CreateDate = mMainform.CategoryCacheNet.CreateUTCDate
                    LoadTreeviewCatCacheNet(mMainform.CategoryCacheNet, Me.tvCat, False, False, False)
                    Dim ahItem = tvCat.Nodes.Find(sSelected, True)
                    If ahItem IsNot Nothing AndAlso (ahItem.Count > 0) Then Me.tvCat.SelectedNode = ahItem(0)
                End If


                ' An error text is set only on the path where no change was taken, so a message
                ' and a rebuild never happen together.
                If sError.Length > 0 Then
                    oaMsgBox(Me, sError, "")
                End If
            End If

            Cursor.Current = Cursors.Default
        End Sub

        Private Function ValidSelection(ByVal sCid As String) As DorvaZa.CatCache.CacheItem
            ' Null-conditional access makes bHasCats Nothing when the main form, cache or list is
            ' missing, and If treats that as False. The message then appears just as it does for
            ' an unknown ID.
            Dim bHasCats = mMainform?.CategoryCacheNet?.CatList?.Count > 0
            If bHasCats Then
                Dim ccItem = mMainform.CategoryCacheNet.CatList.Find(Function(p) p.CatID = sCid)
                If ccItem IsNot Nothing Then Return ccItem
            End If

            oaMsgBox(Me, "You must select a category.", "")
            Return Nothing
        End Function


        ''' <summary>
        ''' The default parent literal marks a top-level category. Any other value must match a
        ''' category in the cache.
        ''' </summary>
        Private Sub NewCategory(Optional ByVal sParentCatID As String = "{00000000-0000-0000-0000-000000000000}")
            Try
                Dim sNewCatName As String = ""
                Dim bFinished As Boolean = False

                Dim bSetCursor As Boolean
                Dim sNewType As String = ""

                Dim bNewIsCategory As Boolean
                ' The cursor is reset at the end only if this method set it, so a wait cursor set
                ' by a caller is left in place.
                If Cursor.Current.Equals(Cursors.WaitCursor) Then
                    bSetCursor = False
                Else
                    bSetCursor = True
                    Cursor.Current = Cursors.WaitCursor
                End If

                Me.tvCat.Focus()

                'Validate selection
                If sParentCatID = "{00000000-0000-0000-0000-000000000000}" Then
                    sNewType = "Category"
                    bNewIsCategory = True
                Else
                    Dim ccItem = ValidSelection(sParentCatID)
                    If ccItem IsNot Nothing Then
                        sNewType = "Subcategory"
                        bNewIsCategory = False
                    End If
                End If

                ' The prompt appears only when a type was chosen. A failed parent check leaves
                ' sNewType empty, and a cancelled prompt ends the method without changes.
                If sNewType.Length > 0 AndAlso (InBoxNew("New Category", "Enter the name of the New " & sNewType & " below:", "", 255, sNewCatName, Nothing, False) = True) Then
                    'Need name
                    If sNewCatName.Length > 0 AndAlso sNewCatName.Contains("\") Then
                        oaMsgBox(Me, "You cannot use the '\' character in a category name.", "")

                        sNewCatName = ""
                    End If

                    If sNewCatName.Length > 0 Then
                        ' Names must be unique among siblings, ignoring case. For example, "Tools"
                        ' is rejected when "tools" already has the same parent, but it is accepted
                        ' under a different parent.
                        Dim catItm = mMainform.CategoryCacheNet.CatList.Find(Function(p) p.Name.Equals(sNewCatName, StringComparison.OrdinalIgnoreCase) And p.ParentCatID = sParentCatID)
                        If catItm IsNot Nothing Then
                            oaMsgBox(Me, "The category you entered already exists.", "")
                        Else
                            Dim sError As String = ""
                            Dim sNewCatID As String
                            ' For a top-level category, sParentCatID already equals the literal,
                            ' so both branches send the same parent ID.
                            If bNewIsCategory Then
                                sNewCatID = CreateSubCat(sNewCatName, "{00000000-0000-0000-0000-000000000000}", sError)
                            Else
                                sNewCatID = CreateSubCat(sNewCatName, sParentCatID, sError)
                            End If

                            If sNewCatID IsNot Nothing Then
                                Me.CacheChanged = True

                                mMainform.LoadCategoryCacheNet(Nothing)
                                mdCatCache_CreateDate = mMainform.CategoryCacheNet.CreateUTCDate
                                LoadTreeviewCatCacheNet(mMainform.CategoryCacheNet, Me.tvCat, False, False, False)
                                ' The newly created node is selected by the ID the server
                                ' returned.
                                Dim ahItem = tvCat.Nodes.Find(sNewCatID, True)
                                If ahItem IsNot Nothing AndAlso (ahItem.Count > 0) Then Me.tvCat.SelectedNode = ahItem(0)

                            Else
                                oaMsgBox(Me, "Unable to create the category." & Environment.NewLine & Environment.NewLine & sError, "")
                            End If
                        End If
                    End If

                End If
                If bSetCursor Then Cursor.Current = Cursors.Default
            Catch ex As Exception
                oaMsgBox(Me, ex.ToString, "")
            End Try

        End Sub

        ''' <summary>
        ''' Used for both top-level categories and subcategories, depending on the parent ID passed.
        ''' Like DeleteCat, it returns the server's CatID, or Nothing with sError filled on an HTTP
        ''' error, a permission denial or an exception.
        ''' </summary>
        Private Function CreateSubCat(ByVal sName As String, ByVal sParentCatID As String, Optional ByRef sError As String = Nothing) As String

            Try
                Dim oReq As New DorvaZa.Cat.CreateRequest() With {
                        .aid = ApiCredentials.gApiAid,
                        .sid = ApiCredentials.gApiSid,
                        .tzid = TimeZoneInfo.Local.Id
                        }
                oReq.ParentCatID = sParentCatID
                oReq.Name = sName

                Dim oClient As New OaApiClient.Cat.Create(ApiHttpClient.gApiHttpClient)
                If oClient.DoAction(oReq) <> ApiHttpError.NoError Then
                    sError = oClient.HttpError.Message
                    Return Nothing
                End If
                Dim oRes = oClient.ResultObject
                If oRes.PermissionDenied Then
                    sError = "You don't have permission to create the category."
                    Return Nothing
                End If
                Return oRes.CatID

            Catch ex As Exception
                sError = ex.ToString
            End Try
            Return Nothing

        End Function

    End Class
End Namespace
