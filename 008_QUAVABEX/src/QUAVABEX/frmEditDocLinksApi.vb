' A form that lists one contact's document links in a grid and lets the user add, rename, delete
' and open them through API calls. SetupForm must run first: it stores the contact and link list
' that every handler reads, then LoadList rebuilds the grid through SetColumns and ColumnValues.
' Add, edit and delete each send a request carrying the shared API credentials, and change the
' in-memory list, set IsChanged and reload only after a zero return with no permission denial. The
' form hides rather than closes, so the caller can read IsChanged and DoEditContact afterwards.
Option Strict Off
Option Explicit On

Imports OaApiClient
Imports DorvaZa

Namespace QUAVABEX
Public Class frmEditDocLinksApi
    Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' Must match the five headings and widths in SetColumns, the literal 5 passed to the grid
    ''' there, and the array ColumnValues fills.
    ''' </summary>
    Const mcColumnCount As Integer = 5 '// column count in listview
    ''' <summary>
    ''' Strings in this fixed-width 24-hour format compare in the same order as the times they show,
    ''' which LoadList's selection relies on.
    ''' </summary>
    Const mcDateFormat As String = "yyyy-MM-dd HH:mm:ss"

    ''' <summary>
    ''' Set True after any successful add, rename or delete, so the caller can tell the links were
    ''' modified while the form was open.
    ''' </summary>
    Private _IsChanged As Boolean
    Public Property IsChanged() As Boolean
        Get
            Return _IsChanged
        End Get
        Set(ByVal Value As Boolean)
            _IsChanged = Value
        End Set
    End Property

    ''' <summary>
    ''' True only when the user leaves through the Edit Contact button and holds the CanEditInfo
    ''' right; the Done button resets it to False.
    ''' </summary>
    Private _DoEditContact As Boolean
    Public Property DoEditContact() As Boolean
        Get
            Return _DoEditContact
        End Get
        Set(ByVal Value As Boolean)
            _DoEditContact = Value
        End Set
    End Property

    Private msMyUid As String

    ''' <summary>
    ''' Supplies the EntryID for new links and the Rights checked before editing the contact or its
    ''' links.
    ''' </summary>
    Dim mContact As DorvaZa.Contact.EditGetResult '// contact object associated with links
    ''' <summary>
    ''' The handlers change this list after each successful API call, and LoadList redraws the grid
    ''' from it.
    ''' </summary>
    Dim mLinks As DorvaZa.ContactDocLink.GetListResult '// doc link object

    ''' <summary>
    ''' Resets both flags before loading, so values left from an earlier use of the form do not
    ''' carry over; On Error Resume Next lets each later step run even if an earlier one raises.
    ''' </summary>
    Public Sub SetupForm(ByVal uContact As Contact.EditGetResult, ByVal uLinks As ContactDocLink.GetListResult)

        On Error Resume Next

        IsChanged = False '// haven't changed anything yet
        DoEditContact = False

        Me.Icon = My.Resources.ico101

        msMyUid = ApiCredentials.gApiUid

        mContact = uContact
        mLinks = uLinks

        lblHeading.Text = "Document Links for " & ApiContactNameItem.FormatFirstLastOrCompany(uContact.Name)

        LoadList()

    End Sub

    Private Sub cmdCreateNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreateNew.Click

        Const sCaption As String = "Add Document Link"

        On Error Resume Next

        Dim sPath As String
        Dim bNewOk As Boolean
        Dim sDesc As String
        Dim sFile As String

        ' Stays Nothing when the dialog is cancelled, so no description prompt appears and bNewOk
        ' keeps its default False.
        sPath = Nothing

        '// get selected file
        Using fDialog As New OpenFileDialog()
            With fDialog
                .Title = sCaption
                .Multiselect = False
                .InitialDirectory = ""
                .FileName = ""
                .Filter = "All Files (*.*)|*.*"
                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    sPath = .FileName
                End If
            End With
        End Using

        sFile = ""
        sDesc = ""

        '// if a file was chosen
        If Not String.IsNullOrWhiteSpace(sPath) Then

            ' After this split sFile holds the folder and sPath holds only the file name. For
            ' example, C:\Docs\a.pdf gives sFile C:\Docs and sPath a.pdf.
            sFile = IO.Path.GetDirectoryName(sPath)
            sPath = IO.Path.GetFileName(sPath)

            ' The link is only added when this returns True; sDesc is then sent as the
            ' description.
            bNewOk = modInbox.InBoxNew("Document Link Description", _
                "Please enter a description for the document link.", _
                sPath, 255, sDesc, Nothing, False)

        End If

        If bNewOk Then

            Dim oResult As DorvaZa.ContactDocLink.AddResult
            Dim oRequest = New DorvaZa.ContactDocLink.AddRequest()
            Dim oClient As OaApiClient.ContactDocLink.Add

            oRequest.aid = ApiCredentials.gApiAid
            oRequest.sid = ApiCredentials.gApiSid
            ' The local time zone id is sent with every request on this form.
            oRequest.tzid = TimeZoneInfo.Local.Id

            oRequest.EntryID = mContact.EntryID
            ' Folder and file name are stored separately, matching the split above; cmdOpenFile
            ' joins them again and cmdOpenPath opens the folder alone.
            oRequest.DocPath = sFile
            oRequest.DocFile = sPath
            oRequest.Description = sDesc

            oClient = New OaApiClient.ContactDocLink.Add(ApiHttpClient.gApiHttpClient)

            ' A nonzero return means the call failed, and its HTTP error message is shown instead.
            If oClient.DoAction(oRequest) <> 0 Then
                oaMsgBox(Me, oClient.HttpError.Message, "")
            Else
                oResult = oClient.ResultObject
                If oResult.PermissionDenied Then
                    oaMsgBox(Me, "Permission denied", "")
                Else
                    IsChanged = True
                    ' A contact with no links may arrive with no list, so one is created before
                    ' the first item is added.
                    If mLinks.ContactDocLinks Is Nothing Then
                        mLinks.ContactDocLinks = New List(Of ContactDocLink.ContactDocLinkItem)
                    End If
                    ' The item returned by the server is the one added, so the grid key and the
                    ' date and user columns come from it.
                    mLinks.ContactDocLinks.Add(oResult.Item)
                    LoadList()
                End If
            End If

        End If

        rbGrid1.Focus()

    End Sub

    ''' <summary>
    ''' Leaves DoEditContact False so the caller knows not to open the contact editor.
    ''' </summary>
    Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        DoEditContact = False
        Me.Hide()

    End Sub

    Private Sub cmdEditContact_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEditContact.Click

        ' Without CanEditInfo the form stays open and only a message is shown.
        If mContact.Rights.CanEditInfo Then
            DoEditContact = True
            Me.Hide()
        Else
            oaMsgBox(Me, "You do not have permission to edit the contact.", "")
        End If

    End Sub

    Private Sub cmdDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDelete.Click
        On Error Resume Next

        Dim objLink As DorvaZa.ContactDocLink.ContactDocLinkItem
        Dim bDel As Boolean

        ' The grid row key is the link's RecordID (see LoadList), so this maps the selected row
        ' back to its item.
        objLink = ApiContactDocLink.ItemFromRecordID(mLinks, rbGrid1.SelectedKey())

        If objLink Is Nothing Then
            oaMsgBox(Me, "You must select an item from the list.", "")
        ElseIf Not mContact.Rights.CanEditNonInfo Then
            ' Clearing objLink on a missing right skips both the confirmation and the request
            ' below.
            objLink = Nothing
            oaMsgBox(Me, "You do not have permission to delete the selected item.", "")
        End If

        If Not objLink Is Nothing Then
            bDel = oaMsgBoxYesNo(Me, "Are you sure you want to remove" & Environment.NewLine & _
                                     Environment.NewLine & _
                                     objLink.Description & _
                                    "  ?", "", True, False)
        End If

        ' bDel stays False unless an item was selected, the right was held and the user answered
        ' Yes.
        If bDel Then

            Dim oResult As DorvaZa.ContactDocLink.DeleteResult
            Dim oRequest = New DorvaZa.ContactDocLink.DeleteRequest()
            Dim oClient As OaApiClient.ContactDocLink.Delete

            oRequest.aid = ApiCredentials.gApiAid
            oRequest.sid = ApiCredentials.gApiSid
            oRequest.tzid = TimeZoneInfo.Local.Id

            oRequest.RecordID = objLink.RecordID

            oClient = New OaApiClient.ContactDocLink.Delete(ApiHttpClient.gApiHttpClient)

            If oClient.DoAction(oRequest) <> 0 Then
                oaMsgBox(Me, oClient.HttpError.Message, "")
            Else
                oResult = oClient.ResultObject
                If oResult.PermissionDenied Then
                    oaMsgBox(Me, "Permission denied", "")
                Else
                    IsChanged = True
                    ' Removes the item found by ItemFromRecordID from the local list, then
                    ' redraws.
                    mLinks.ContactDocLinks.Remove(objLink)
                    LoadList()
                End If
            End If

        End If

        rbGrid1.Focus()

    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        On Error Resume Next

        Dim objLink As ContactDocLink.ContactDocLinkItem
        Dim sNew As String

        objLink = ApiContactDocLink.ItemFromRecordID(mLinks, rbGrid1.SelectedKey())

        If objLink Is Nothing Then
            oaMsgBox(Me, "You must select an item from the list.", "")
        ElseIf Not mContact.Rights.CanEditNonInfo Then
            objLink = Nothing
            oaMsgBox(Me, "You do not have permission to edit the selected item.", "")
        End If

        '// prompt to change name
        sNew = Nothing
        ' Same selection and CanEditNonInfo checks as delete; objLink is cleared when the right is
        ' missing.
        If objLink IsNot Nothing Then

            Dim sNew2 As String = ""

            If modInbox.InBoxNew("Document Link Description", _
                                 "Please enter a new description for the document link.", _
                                 objLink.Description, 255, sNew2, Nothing, False) Then

                ' An unchanged description leaves sNew as Nothing, so no request is sent; a blank
                ' or whitespace one is also skipped by the check below.
                If objLink.Description <> sNew2 Then
                    sNew = sNew2
                End If

            End If

        End If

        '// selected a link and changing description
        If objLink IsNot Nothing AndAlso
           Not String.IsNullOrWhiteSpace(sNew) Then

            Dim oResult As DorvaZa.ContactDocLink.UpdateResult
            Dim oRequest = New DorvaZa.ContactDocLink.UpdateRequest()
            Dim oClient As OaApiClient.ContactDocLink.Update

            oRequest.aid = ApiCredentials.gApiAid
            oRequest.sid = ApiCredentials.gApiSid
            oRequest.tzid = TimeZoneInfo.Local.Id

            oRequest.RecordID = objLink.RecordID
            oRequest.Description = sNew

            oClient = New OaApiClient.ContactDocLink.Update(ApiHttpClient.gApiHttpClient)

            If oClient.DoAction(oRequest) <> 0 Then
                oaMsgBox(Me, oClient.HttpError.Message, "")
            Else
                oResult = oClient.ResultObject
                If oResult.PermissionDenied Then
                    oaMsgBox(Me, "Permission denied", "")
                ElseIf oResult.IsSaved Then
                    IsChanged = True
                    objLink.Description = sNew
                    LoadList()
                End If

            End If

        End If

    End Sub

    Private Sub cmdOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenFile.Click
        On Error Resume Next

        Dim objLink As ContactDocLink.ContactDocLinkItem
        Dim sPath As String

        objLink = ApiContactDocLink.ItemFromRecordID(mLinks, rbGrid1.SelectedKey())
        If objLink Is Nothing Then
            oaMsgBox(Me, "You must select an item from the list.", "")
            Exit Sub
        End If

        ' For example, C:\Docs plus a.pdf gives C:\Docs\a.pdf, and an empty folder leaves the bare
        ' file name.
        sPath = IO.Path.Combine(objLink.DocPath, objLink.DocFile)

        Dim oEx As New clsShellExec3 '// support class to launch file with it's associated application
        '// without blocking the current application
        '// we don't use the clsShellExec class as that causes problems with files that are already open
        oEx.ShellExecuteOpen2(sPath, "", "")

    End Sub

    Private Sub cmdOpenPath_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenPath.Click
        On Error Resume Next

        Dim objLink As ContactDocLink.ContactDocLinkItem
        Dim sPath As String

        objLink = ApiContactDocLink.ItemFromRecordID(mLinks, rbGrid1.SelectedKey())
        If objLink Is Nothing Then
            oaMsgBox(Me, "You must select an item from the list.", "")
            Exit Sub
        End If

        sPath = objLink.DocPath
        ' Appends a trailing separator so the folder itself is opened, e.g. C:\Docs becomes
        ' C:\Docs\; an empty path stays empty.
        If sPath.Length > 0 And Not sPath.EndsWith(IO.Path.DirectorySeparatorChar) Then sPath &= IO.Path.DirectorySeparatorChar

        Dim oEx As New clsShellExec3 '// support class to launch file with it's associated application
        '// without blocking the current application
        '// we don't use the clsShellExec class as that causes problems with files that are already open
        oEx.ShellExecuteOpen2(sPath, "", "")

    End Sub

    Private Sub frmEditDocLinks_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next

        rbGrid1.MaximizeColumn(-1)

    End Sub

    ''' <summary>
    ''' Returns 0, or -21 if any step raised. Besides filling the grid, it selects the row whose
    ''' first column is greatest under a case-insensitive compare; ties go to the later item. Since
    ''' that column holds the creation time in sortable form, a row created at 10:00:00 wins over
    ''' one at 09:00:00 on the same day, so the newest link ends up selected.
    ''' </summary>
    Private Function LoadList(Optional ByVal sSelectKey As String = "") As Integer
        Dim iResult As Integer
        On Error GoTo ErrorHandler

        Dim sFirstNameKey As String
        Dim sFirstName As String

        SetColumns()

        ' If the list object or its items are Nothing, the test is not True and the grid is left
        ' with headings only, because SetColumns has already cleared it.
        If mLinks?.ContactDocLinks?.Count > 0 Then
            rbGrid1.BeginLoading()

            sFirstNameKey = ""
            sFirstName = ""

            For Each objDoc As DorvaZa.ContactDocLink.ContactDocLinkItem In mLinks.ContactDocLinks
                Dim sKey As String
                sKey = objDoc.RecordID
                Dim sColumns() As String = Nothing
                ColumnValues(objDoc, sColumns)

                If sFirstNameKey.Length = 0 Then
                    sFirstName = sColumns(0)
                    sFirstNameKey = sKey
                ElseIf StrComp(sFirstName, sColumns(0), vbTextCompare) <= 0 Then
                    sFirstName = sColumns(0)
                    sFirstNameKey = sKey
                End If
                rbGrid1.AddRow(sKey, sColumns)
            Next

            '// select one
            If sFirstNameKey.Length > 0 Then
                rbGrid1.SelectRow(sFirstNameKey)
            End If

            rbGrid1.EndLoading()
        End If

ExitHere:
        On Error Resume Next
        LoadList = iResult
        Exit Function

ErrorHandler:
        iResult = -21
        Resume ExitHere

    End Function

    ''' <summary>
    ''' Fills sColumns with exactly mcColumnCount strings in heading order; returns 0, or -3 if any
    ''' step raised.
    ''' </summary>
    Private Function ColumnValues(ByVal obj As DorvaZa.ContactDocLink.ContactDocLinkItem, ByRef sColumns() As String) As Integer
        Dim iResult As Integer
        On Error GoTo ErrorHandler

        Dim sDesc As String

        ReDim sColumns(mcColumnCount - 1)

        sColumns(0) = obj.CreateUtcDate.ToLocalTime.ToString(mcDateFormat)
        sColumns(1) = obj.CreateUserName
        ' Tabs become spaces and line breaks become slashes, so a multi-line description fits one
        ' grid cell. For example a, two newlines, b first collapses to a, newline, b and then
        ' becomes a/b. Three newlines are reduced first, then pairs, then each remaining one, so a
        ' run of one to four newlines becomes a single slash.
        sDesc = obj.Description.Replace(vbTab, " ")
        '//  1    2   3 new ls
        '//  1 ls 2   3 new ls
        '//  1 ls 2
        '//  1 ls    3 new ls
        If sDesc.Contains(Environment.NewLine) Then
            sDesc = sDesc.Replace(Environment.NewLine & Environment.NewLine & Environment.NewLine, Environment.NewLine).
                          Replace(Environment.NewLine & Environment.NewLine, Environment.NewLine).
                          Replace(Environment.NewLine, "/")
        End If
        ' Trim runs after the replacements, so a description ending in a newline still shows a
        ' trailing slash.
        sColumns(2) = sDesc.Trim
        sColumns(3) = obj.DocFile
        sColumns(4) = obj.DocPath

ExitHere:
        On Error Resume Next
        ColumnValues = iResult
        Exit Function

ErrorHandler:
        iResult = -3
        Resume ExitHere

    End Function

    ''' <summary>
    ''' Clears the grid and redefines headings and widths on every load, then sets the sort to
    ''' column 0 with False.
    ''' </summary>
    Private Function SetColumns() As Integer

        '// set columns for grid

        On Error Resume Next

        Dim sColumns(mcColumnCount - 1) As String
        Dim aiWidths(mcColumnCount - 1) As Integer

        sColumns(0) = "Date Created"
        sColumns(1) = "Created by"
        sColumns(2) = "Description"
        sColumns(3) = "File"
        sColumns(4) = "Path"

        aiWidths(0) = 140
        aiWidths(1) = 125
        aiWidths(2) = 150
        aiWidths(3) = 150
        aiWidths(4) = 150

        rbGrid1.Clear()
        ' The literal 5 must stay equal to mcColumnCount, the length of both arrays.
        SetColumns = rbGrid1.SetColumns(5, sColumns, aiWidths, True)

        rbGrid1.SortBy(0, False)

    End Function
End Class
End Namespace
