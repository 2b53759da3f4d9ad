' Exports a list of contact entry IDs to a tab, CSV or text file, and fills a TreeView from a
' folder cache. ExportAddressList runs a chain of steps: setup dialog, save-file dialog, removing
' any existing file, opening the Stop/progress form, then ApiExportAddressList.ExportContacts.
' Each step runs only while the return code is still 0 and mbDoExport is still True. While the
' export runs, its ContactExported events update the progress form, and a Stop click sets flags
' that the chain checks afterwards. The module adds root nodes in a fixed order chosen by bit
' flags in FolderCacheNetLoadOptions, then each root's folders, then each folder's nested lists.
' Node keys are UniqueIDs so that nodes can be found again later.
Imports DorvaZa
Imports DorvaZa.Options

Namespace QUAVABEX
  ''' <summary>
  ''' View address list export setup window and export contact
  ''' </summary>

  Public Class winformExportAddressListApi
    ''' <summary>
    ''' Holds the text of the last failure; ExportAddressList, myGetFileName and myStopOpen all
    ''' write it.
    ''' </summary>
    Public Property ErrorDescription As String
    ''' <summary>
    ''' Cleared when the user cancels setup, gives no file name or clicks Stop; every later step of
    ''' the export chain checks it.
    ''' </summary>
    Private mbDoExport As Boolean
    ''' <summary>
    ''' Set only once the progress form is open; it decides whether a failed or stopped file is
    ''' deleted and whether the summary is shown.
    ''' </summary>
    Private mbExportStarted As Boolean
    Private mParentForm As Form
    Private WithEvents mExport As ApiExportAddressList
    ''' <summary>
    ''' Updated only from ContactExported while the progress form exists, and reported in the log.
    ''' </summary>
    Private miExportedCount As Int32
    Private msFileName As String
    Private mExportSettings As Options.ContactExportSettingsEx
    Private mExportCustomFields As DorvaZa.ListItems.ListItemsEx

    ''' <summary>
    ''' Returns 0 on success and also on a silent cancel (setup closed or no file chosen). Returns
    ''' -101 for an empty result, -102 for no parent, -104 when the progress form fails, -105 when
    ''' deletion fails, -211 on an exception, or the code from SetupForm or ExportContacts.
    ''' </summary>
    Public Function ExportAddressList(fParent As Form, uSearchResult As List(Of String)) As Int32
      Dim myRetVal As Int32
      Dim mySrc As String = ""
      Dim myHeader As List(Of String) = Nothing

      Try
        ' Per-call state is reset so the same instance can run another export; mbStopped and
        ' mfrmStop are declared further down.
        mbExportStarted = False
        mbDoExport = False
        mbStopped = False
        miExportedCount = 0
        msFileName = Nothing
        mExportSettings = Nothing
        mExportCustomFields = Nothing
        mfrmStop = Nothing

        ' myRetVal starts at the Int32 default of 0, so only these two branches make it nonzero
        ' before the setup dialog.
        If uSearchResult Is Nothing OrElse uSearchResult.Count = 0 Then
          myRetVal = -101
          mySrc = "This feature exports the current search result. The search result is empty."
        ElseIf fParent Is Nothing Then
          myRetVal = -102
          mySrc = "The parent form is not given."
        Else
          mbDoExport = True
          mParentForm = fParent
        End If

        If myRetVal = 0 AndAlso mbDoExport Then
          Using frm As frmExportAddressListApi2 = New frmExportAddressListApi2
            With frm
              myRetVal = .SetupForm
              If myRetVal = 0 Then
                ' The cursor is reset to default before the modal setup dialog is shown.
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                .ShowDialog(fParent)
                ' If the dialog closes without starting, mbDoExport becomes False and the call
                ' returns 0 with no message and no log.
                mbDoExport = .Started
                If mbDoExport Then
                  mExportSettings = .ExportSettings
                  mExportCustomFields = .ExportCustomFields
                End If
              Else
                mySrc = .ErrorDescription
              End If
            End With
          End Using
        End If

        If myRetVal = 0 AndAlso mbDoExport Then
          msFileName = myGetFileName(mExportSettings.IsFileFormatCSV)
          ' The save dialog leaves FileName empty when cancelled, so a blank name ends the export
          ' quietly.
          If String.IsNullOrWhiteSpace(msFileName) Then mbDoExport = False
        End If

        If myRetVal = 0 AndAlso mbDoExport Then
          ' The user already confirmed overwriting in the save dialog; the old file is removed
          ' first, and a failure stops with -105.
          If myKillFile(msFileName) = False Then
            mySrc = "Unable to delete the file. Export canceled."
            myRetVal = -105
          End If
        End If


        If myRetVal = 0 AndAlso mbDoExport Then
          ' The progress form must exist before ExportContacts runs, because the progress handler
          ' does nothing while mfrmStop is Nothing.
          myRetVal = myStopOpen()
          If myRetVal = 0 Then
            mbExportStarted = True
          Else
            mySrc = Me.ErrorDescription
          End If
        End If

        If myRetVal = 0 AndAlso mbDoExport Then
          mExport = New ApiExportAddressList
          mExport.FileName = msFileName
          mExport.Settings = mExportSettings
          mExport.ExportCustomFields = mExportCustomFields
          mExport.EntryIDs = uSearchResult

          ' Runs synchronously; Stop clicks are handled only through the Application.DoEvents
          ' calls in the progress handler.
          myRetVal = mExport.ExportContacts
          If myRetVal <> 0 Then
            mySrc = mExport.ErrorDescription
          Else
            myHeader = mExport.OutputHeader
          End If

        End If

        If mbExportStarted Then
          ' Removes the partial file after an error or a Stop; the result of the deletion is
          ' ignored.
          If myRetVal <> 0 OrElse mbStopped Then myKillFile(msFileName)
        End If

      Catch ex As Exception
        myRetVal = -211
        mySrc = ex.ToString
      Finally
        ' The progress form is closed even after an exception. On success, or after a Stop, the
        ' summary or "Export Canceled" is shown.
        myStopClose()
        If myRetVal <> 0 Then
          Me.ErrorDescription = mySrc
          oaMsgBox(mParentForm, ErrorDescription, "")
        ElseIf mbExportStarted Then
          myLogMessage(myHeader)
        End If
      End Try

      Return myRetVal
    End Function

    ''' <summary>
    ''' When stopped, only shows a cancel notice and saves nothing. Otherwise it builds the summary,
    ''' saves it with an extra file-name block, and shows the summary.
    ''' </summary>
    Private Sub myLogMessage(header As List(Of String))
      Try

        Dim sLogMessage As String

        If mbStopped Then
          sLogMessage = DateTime.Now.ToString & Environment.NewLine & "Export Canceled"
        Else
          Dim myNow As DateTime = Date.Now
          Dim tzName As String
          ' Picks the local zone name that matches the current moment, so a summer run shows the
          ' daylight name and a winter run the standard name.
          If TimeZoneInfo.Local.IsDaylightSavingTime(myNow) Then
            ' -- automatically returns daylight saving time of appropriate --
            tzName = myNow.ToString & " " & TimeZoneInfo.Local.DaylightName
          Else
            tzName = myNow.ToString & " " & TimeZoneInfo.Local.StandardName
          End If

          ' VB string literals have no escape sequences, so the literal \n and \t markers are
          ' replaced with real newlines and tabs before formatting.
          sLogMessage = String.Format("*** Export completed successfully ***\n\n{0}\n\nTotal contacts exported: {1}\n\nExported to file:\n\t{2}\n\nFile format:\n\t{3}\n\nExported fields:\n{4}\n\n*** END ***\n".Replace("\t", vbTab).Replace("\n", Environment.NewLine),
                                             tzName, miExportedCount, msFileName, myLogFileFormat, myLogFieldNames(header))

          ' This data block goes into the saved log only, not into the message box.
          Dim sFn = Environment.NewLine & "<data>" & Environment.NewLine & _
            "<filename>" & msFileName & "</filename>" & Environment.NewLine & _
            "</data>" & Environment.NewLine
          mySaveLog(sLogMessage & sFn)
        End If

        ShowMsgBox(mParentForm, sLogMessage, "Export Address List", False, False)

      Catch ex As Exception
        ShowMsgBox(mParentForm, "Error in LogMessage: " & ex.ToString, Nothing, False, False)
      End Try
    End Sub
    ''' <summary>
    ''' Failures are shown in a message box, not thrown. A PermissionDenied result replaces any
    ''' description returned by SaveExportLog.
    ''' </summary>
    Private Sub mySaveLog(sLog As String)
      Try
        Dim newErrorDescription As String = ""
        Dim result As DorvaZa.BigHeader.SaveExportLogResult = ApiBigHeader.SaveExportLog(sLog, newErrorDescription)

        If result IsNot Nothing AndAlso result.PermissionDenied Then
          newErrorDescription = "Error saving log: Permission denied"
        End If

        If Not String.IsNullOrWhiteSpace(newErrorDescription) Then
          ShowMsgBox(mParentForm, newErrorDescription, Nothing, False, False)
        End If
      Catch ex As Exception
        ShowMsgBox(mParentForm, "Error saving export log: " & ex.ToString, Nothing, False, False)
      End Try
    End Sub
    ''' <summary>
    ''' Puts each non-blank header column on its own tab-indented line. For example, {"Name", "",
    ''' "Phone"} gives two lines, Name and Phone; a Nothing or empty header gives "".
    ''' </summary>
    Private Function myLogFieldNames(header As List(Of String)) As String
      Dim sFields As String = ""
      If Not header Is Nothing AndAlso header.Count > 0 Then
        For Each sFld In header
          If Not String.IsNullOrWhiteSpace(sFld) Then
            sFields &= vbTab & sFld & Environment.NewLine
          End If
        Next
      End If
      Return sFields
    End Function
    ''' <summary>
    ''' Needs mExportSettings to be set; it is called only on the success path, after setup has
    ''' supplied it.
    ''' </summary>
    Private Function myLogFileFormat() As String
      Dim sFormat As String
      Select Case mExportSettings.FileFormat
        Case Options.ContactExportSettings.FileFormat_Enum.Tab
          ' IIf returns Object, so ToString is needed to join it to the text.
          sFormat = "Tab Separated - " & IIf(mExportSettings.Header, "with header", "no header").ToString
        Case Options.ContactExportSettings.FileFormat_Enum.CSV
          sFormat = "Comma (CSV) Separated - " & IIf(mExportSettings.Header, "with header", "no header").ToString
        Case Options.ContactExportSettings.FileFormat_Enum.AccText
          sFormat = "Accelerator Text Format - " & IIf(mExportSettings.Header, "with header", "no header").ToString
        Case Else
          sFormat = "Unknown"
      End Select
      Return sFormat
    End Function
    ''' <summary>
    ''' Returns "" on cancel or on an exception. The exception text goes to ErrorDescription, but
    ''' the caller treats "" as a cancel and shows nothing.
    ''' </summary>
    Private Function myGetFileName(bCSV As Boolean) As String
      Dim sFile As String = ""
      Try
        Using sf As New SaveFileDialog
          If bCSV Then
            sf.Filter = "Comma Separated|*.csv|All Files|*.*"
          Else
            sf.Filter = "Text File|*.txt|All Files|*.*"
          End If
          sf.Title = "Save the Export File"
          sf.OverwritePrompt = True
          sf.ShowDialog(mParentForm)
          sFile = sf.FileName

        End Using
      Catch ex As Exception
        sFile = ""
        ErrorDescription = ex.ToString
      End Try
      Return sFile
    End Function
    ''' <summary>
    ''' Returns True when there is no name, no file, or the delete succeeds; it returns False only
    ''' when File.Delete throws.
    ''' </summary>
    Private Function myKillFile(sFile As String) As Boolean
      Dim bRetVal = True
      Try
        If String.IsNullOrEmpty(sFile) = False Then
          If IO.File.Exists(sFile) Then
            IO.File.Delete(sFile)
          End If
        End If
      Catch ex As Exception
        ' -- this is probably already deleted or did not exist or some other error type --
        bRetVal = False
      End Try
      Return bRetVal
    End Function

    ''' <summary>
    ''' Copies the running count and moves the progress bar. DoEvents pumps messages so a Stop click
    ''' is handled while ExportContacts is still running. Errors are swallowed so that a display
    ''' problem does not end the export.
    ''' </summary>
    Private Sub mExport_ContactExported(sender As Object, e As ContactExportedEventArgs) Handles mExport.ContactExported
      Try
        If Not mfrmStop Is Nothing Then
          miExportedCount = e.ExportedCount
          mfrmStop.SetProgress(e.ExportedCount, e.TotalCount)
          Application.DoEvents()
          Application.DoEvents()
        End If
      Catch

      End Try
    End Sub

    ''' <summary>
    ''' Declared WithEvents so its StopClicked event reaches mfrmStop_StopClicked.
    ''' </summary>
    Private WithEvents mfrmStop As frmStopPercentNew2
    Private mbStopped As Boolean

    ''' <summary>
    ''' Tells the exporter to stop and marks the run as stopped, so ExportAddressList deletes the
    ''' file and shows "Export Canceled".
    ''' </summary>
    Private Sub mfrmStop_StopClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles mfrmStop.StopClicked
      mbDoExport = False
      mbStopped = True
      mExport.StopExport = True
    End Sub

    ''' <summary>
    ''' Returns 0, or -104 with ErrorDescription set; the label after the first Return is reached
    ''' only through the GoTo in the Catch.
    ''' </summary>
    Private Function myStopOpen() As Int32
      Dim myRetVal As Int32
      Try
        mfrmStop = New frmStopPercentNew2
        mfrmStop.Text = "Export Contacts"
        mfrmStop.SetProgress(0, 0)
        mfrmStop.ShowForm(mParentForm)
        Application.DoEvents()
        Application.DoEvents()
        myRetVal = 0

      Catch ex As Exception
        Me.ErrorDescription = "Error opening progress form: " & ex.ToString
        GoTo myErrorHandler
      End Try

      Return myRetVal
myErrorHandler:
      myRetVal = -104
      Return myRetVal

    End Function

    ''' <summary>
    ''' Clears the reference after closing so that later progress events are ignored; close errors
    ''' are discarded.
    ''' </summary>
    Private Sub myStopClose()
      Try
        If Not mfrmStop Is Nothing Then
          mfrmStop.Close()
          mfrmStop = Nothing
        End If

      Catch
      End Try
    End Sub

  End Class

  ''' <summary>
  ''' Builds the tree root by root. Top-level node keys are root UniqueIDs, which lets
  ''' LoadProxyFolders and ExpandToUniqueIDNet find nodes with Nodes.Find.
  ''' </summary>
  Public Module FolderCacheNet
    ''' <summary>
    ''' Load the Non-Microsoft Contact Folder Cache in the treeview
    ''' </summary>
    Public Sub LoadFolderCacheTV(fc As DorvaZa.FolderCache.Cache, tvFolders As TreeView, LoadOptions As FolderCacheNetLoadOptions)
      ' Tracks whether BeginUpdate is still unmatched, so EndUpdate runs in Finally after an
      ' exception but not twice on the normal path.
      Dim bCloseNeeded As Boolean
      Try

        ' With no options the tree is left unchanged; BeginUpdate has not yet been called.
        If LoadOptions Is Nothing Then Exit Sub

        tvFolders.BeginUpdate()
        bCloseNeeded = True

        tvFolders.Nodes.Clear()

        ' Turns check marking off, on the caller's own options object, when the tree has no
        ' checkboxes or when only active items are loaded.
        If LoadOptions.SetActiveCheckBox Then
          If Not tvFolders.CheckBoxes OrElse LoadOptions.ActiveOnly Then LoadOptions.SetActiveCheckBox = False
        End If

        ' Folders is a bit mask. Each set bit adds one group of roots, and the order of these
        ' tests sets the top-level order.
        If (LoadOptions.Folders And AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_MyPhoneBook) <> 0 Then
          LoadRoot(tvFolders, Api.ModelsEx.FolderCacheRootEx.MyPhoneBook(fc), LoadOptions)
        End If

        If (LoadOptions.Folders And AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_MyOtherFolders) <> 0 Then
          LoadRoot(tvFolders, Api.ModelsEx.FolderCacheRootEx.MyFolders(fc), LoadOptions)
        End If

        If (LoadOptions.Folders And AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_SharedRoot) <> 0 Then
          LoadRoot(tvFolders, Api.ModelsEx.FolderCacheRootEx.SharedFolders(fc), LoadOptions)
        End If

        ' Computed first so LoadProxyPBs can put each user's proxy folders right after that user's
        ' phone book; LoadProxyFolders then adds the rest.
        Dim bLoadProxyFolders As Boolean = (LoadOptions.Folders And AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_ProxyOtherFolders) <> 0

        If (LoadOptions.Folders And AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_ProxyPhoneBook) <> 0 Then
          LoadProxyPBs(tvFolders, fc, bLoadProxyFolders, LoadOptions)
        End If

        If bLoadProxyFolders Then LoadProxyFolders(tvFolders, Api.ModelsEx.FolderCacheRootEx.MyProxyFolders(fc), LoadOptions)


        If (LoadOptions.Folders And AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_Public) <> 0 Then
          LoadRoot(tvFolders, Api.ModelsEx.FolderCacheRootEx.PublicFolders(fc), LoadOptions)
        End If

        If (LoadOptions.Folders And AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_AllContacts) <> 0 Then
          LoadRoot(tvFolders, Api.ModelsEx.FolderCacheRootEx.AllContacts(fc), LoadOptions)
        End If

        If tvFolders.Nodes.Count > 0 Then
          tvFolders.SelectedNode = tvFolders.Nodes.Item(0)
          tvFolders.SelectedNode.EnsureVisible()
        End If

        tvFolders.EndUpdate()
        bCloseNeeded = False

      Catch ex As Exception
        oaMsgBox(tvFolders.FindForm, "Error in accPBLoadTreeViewFolders2: " & ex.ToString, "")
      Finally
        If bCloseNeeded Then tvFolders.EndUpdate()
      End Try

    End Sub

    ''' <summary>
    ''' Fetches the proxy folder roots at most once, and only when a phone book is present. Find
    ''' takes the first proxy folder root with the same UserID.
    ''' </summary>
    Private Sub LoadProxyPBs(tvFolders As TreeView, fc As DorvaZa.FolderCache.Cache, bLoadProxyFolders As Boolean, LoadOptions As FolderCacheNetLoadOptions)
      Dim folders As List(Of DorvaZa.FolderCache.RootItem) = Api.ModelsEx.FolderCacheRootEx.MyProxyPhoneBooks(fc)
      If folders?.Count > 0 Then
        Dim bInit As Boolean = False
        Dim folderProxyFolders As List(Of DorvaZa.FolderCache.RootItem) = Nothing

        For Each pb As DorvaZa.FolderCache.RootItem In folders
          LoadRoot(tvFolders, pb, LoadOptions)

          If bLoadProxyFolders Then
            If bInit = False Then
              folderProxyFolders = Api.ModelsEx.FolderCacheRootEx.MyProxyFolders(fc)
              bInit = True
            End If

            If folderProxyFolders?.Count > 0 Then
              Dim proxyFolder As DorvaZa.FolderCache.RootItem = folderProxyFolders.Find(Function(p) p.UserID = pb.UserID)
              If Not proxyFolder Is Nothing Then LoadRoot(tvFolders, proxyFolder, LoadOptions)
            End If
          End If
        Next

      End If
    End Sub
    ''' <summary>
    ''' Skips roots whose UniqueID is already a top-level key, usually because LoadProxyPBs added
    ''' them; the search is not recursive.
    ''' </summary>
    Private Sub LoadProxyFolders(tvFolders As TreeView, roots As List(Of DorvaZa.FolderCache.RootItem), LoadOptions As FolderCacheNetLoadOptions)
      If roots?.Count > 0 Then
        For Each folder As DorvaZa.FolderCache.RootItem In roots
          Dim nn As TreeNode() = tvFolders.Nodes.Find(folder.UniqueID, False)
          If nn Is Nothing OrElse nn.Length = 0 Then
            LoadRoot(tvFolders, folder, LoadOptions)
          End If
        Next
      End If
    End Sub
    ''' <summary>
    ''' True means the root is left out. Searchable roots are always kept, and so are all roots when
    ''' neither removal option applies.
    ''' </summary>
    Private Function RemoveRootTest(root As DorvaZa.FolderCache.RootItem, LoadOptions As FolderCacheNetLoadOptions) As Boolean
      If root.CanSearch Then Return False

      ' With only RemoveEmptyRootsWithNoDrop set, a root that can itself edit contact links is
      ' kept here.
      If Not ((LoadOptions.RemoveEmptyRootsWithNoDrop AndAlso Not root.CanEditContactLinks) OrElse LoadOptions.RemoveEmptyRootsWithNoSearch) Then Return False

      If root.Folders?.Count > 0 Then
        Dim bCanEditLinks As Boolean = root.CanEditContactLinks
        Dim bFoundActiveFolder As Boolean = False

        ' Records that at least one folder passes the active filter, and stops at the first one
        ' that makes linking possible.
        For Each f In root.Folders
          If LoadOptions.ActiveOnly AndAlso f.IsInactive Then Continue For
          bFoundActiveFolder = True
          If bCanEditLinks OrElse f.CanEditContactLinks Then
            bCanEditLinks = True

            Exit For
          End If
        Next

        ' Example: RemoveEmptyRootsWithNoSearch is set, the root is not searchable, and its
        ' folders are all inactive under ActiveOnly; the result is True, so the root is dropped.
        ' With one active folder that has no link rights, RemoveEmptyRootsWithNoDrop decides
        ' instead.
        If bFoundActiveFolder = False Then
          Return True
        ElseIf Not bCanEditLinks Then
          Return LoadOptions.RemoveEmptyRootsWithNoDrop
        End If

      Else
        Return True
      End If

      Return False

    End Function
    ''' <summary>
    ''' Applies the same active filter as for roots, and can also drop folders without link rights;
    ''' checked boxes mark only active folders.
    ''' </summary>
    Private Sub LoadFolders(nodRoot As TreeNode, Folders As List(Of DorvaZa.FolderCache.FolderItem), LoadOptions As FolderCacheNetLoadOptions)
      If Folders?.Count > 0 Then

        For Each f As DorvaZa.FolderCache.FolderItem In Folders
          If LoadOptions.ActiveOnly AndAlso f.IsInactive Then Continue For
          If LoadOptions.RemoveSubFoldersWithNoDrop AndAlso Not f.CanEditContactLinks Then Continue For

          Dim node As TreeNode = nodRoot.Nodes.Add(f.UniqueID, f.Name)
          node.ImageKey = IconFolder(f)
          node.SelectedImageKey = node.ImageKey
          If LoadOptions.SetActiveCheckBox AndAlso f.IsInactive = False Then node.Checked = True

          If LoadOptions.LoadLists Then
            ' Top-level lists are those whose ParentListID equals this fixed ID; deeper lists
            ' attach through LoadLists' recursion.
            LoadLists(node, "{00000000-0000-0000-0000-000000000000}", f.Lists)
          End If
        Next
      End If
    End Sub
    ''' <summary>
    ''' Adds the children of sParentListID and then recurses into each one, rescanning the whole
    ''' flat list at every level.
    ''' </summary>
    Private Sub LoadLists(nodParent As TreeNode, sParentListID As String, Lists As List(Of DorvaZa.FolderCache.ListItem))
      If Lists?.Count > 0 Then
        For Each l As DorvaZa.FolderCache.ListItem In Lists
          If l.ParentListID = sParentListID Then
            Dim node As TreeNode = nodParent.Nodes.Add(l.UniqueID, l.Name)
            node.ImageKey = IconList()
            node.SelectedImageKey = node.ImageKey
            LoadLists(node, l.ListID, Lists)
          End If
        Next
      End If
    End Sub
    ''' <summary>
    ''' Adds one top-level node keyed by UniqueID unless the root is Nothing, is filtered out as
    ''' inactive, or fails RemoveRootTest.
    ''' </summary>
    Private Sub LoadRoot(tvFolders As TreeView, root As DorvaZa.FolderCache.RootItem, LoadOptions As FolderCacheNetLoadOptions)
      If root Is Nothing Then Exit Sub
      If LoadOptions.ActiveOnly AndAlso root.IsInactive Then Exit Sub
      If RemoveRootTest(root, LoadOptions) Then Exit Sub

      Dim nodRoot As TreeNode = tvFolders.Nodes.Add(root.UniqueID, root.Name)
      nodRoot.ImageKey = IconRoot(root)
      nodRoot.SelectedImageKey = nodRoot.ImageKey
      If LoadOptions.SetActiveCheckBox AndAlso root.IsInactive = False Then nodRoot.Checked = True

      If LoadOptions.LoadFolders Then
        If root.CanHaveFolders Then LoadFolders(nodRoot, root.Folders, LoadOptions)
      End If
    End Sub

    ''' <summary>
    ''' Returns an image key name; the first true test wins, so a root that is all-contacts gets
    ''' "Public" even if other flags are set. It returns "" when nothing matches.
    ''' </summary>
    Private Function IconRoot(root As DorvaZa.FolderCache.RootItem) As String

      If root.IsAllContacts Then
        Return "Public"
      ElseIf root.IsPublicFolders Then
        Return "FolderShared"
      ElseIf root.IsSharedFolders Then
        Return "FolderShared"
      ElseIf root.IsMyPB OrElse root.IsProxyPB Then
        Return "Phone"
      ElseIf root.IsMyFolders OrElse root.IsProxyFolders Then
        Return "Folder"
      End If

      Return ""

    End Function
    Private Function IconList() As String
      Return "Standard"
    End Function

    ''' <summary>
    ''' The suffix marks shared folders. For example, a shared folder that is both company and user
    ''' key gives "KeyBothShared".
    ''' </summary>
    Private Function IconFolder(f As DorvaZa.FolderCache.FolderItem) As String

      Dim sShared As String = ""
      If f.IsShared Then sShared = "Shared"

      If f.IsKeyFolderCompany AndAlso f.IsKeyFolderUser Then
        Return "KeyBoth" & sShared
      ElseIf f.IsKeyFolderCompany Then
        Return "KeyFirm" & sShared
      ElseIf f.IsKeyFolderUser Then
        Return "KeyUser" & sShared
      End If

      Return "Folder" & sShared

    End Function

    ''' <summary>
    ''' Searches all levels, selects and scrolls to the first match, and returns False when nothing
    ''' is found or an error occurs.
    ''' </summary>
    Public Function ExpandToUniqueIDNet(tvFolders As TreeView, sUniqueID As String) As Boolean

      Dim bRetVal As Boolean = False

      Try
        Dim nn As TreeNode() = tvFolders.Nodes.Find(sUniqueID, True)
        If Not nn Is Nothing AndAlso nn.Length > 0 AndAlso nn.Count > 0 Then
          Dim thisNode As TreeNode = nn(0)
          thisNode.EnsureVisible()
          tvFolders.SelectedNode = thisNode
          bRetVal = True
        End If

      Catch
      End Try

      Return bRetVal

    End Function
  End Module

  ''' <summary>
  ''' By default, loads every root group with folders and lists, shows active items only, and
  ''' removes nothing; RemoveRootTest and LoadFolders interpret the Remove options.
  ''' </summary>
  Public Class FolderCacheNetLoadOptions
    Public Property ActiveOnly As Boolean = True
    Public Property LoadLists As Boolean = True
    Public Property Folders As AccPBTreeView2.accPBLoadTreeviewFolders_Enum = AccPBTreeView2.accPBLoadTreeviewFolders_Enum.accPBLoadTreeviewFolders_All
    Public Property SetActiveCheckBox As Boolean = False
    Public Property RemoveEmptyRootsWithNoDrop As Boolean = False
    Public Property RemoveSubFoldersWithNoDrop As Boolean = False
    Public Property RemoveEmptyRootsWithNoSearch As Boolean = False
    Public Property LoadFolders As Boolean = True
  End Class
End Namespace
