Namespace QUAVABEX
''' <summary>
''' Console of the email documents (the content a campaign sends). It lists, creates, copies, edits
''' (through the hosted editor), deletes and undeletes documents, and in its select modes returns
''' the chosen document in SelectedID and SelectedName when OK is True.
''' </summary>
Public Class frmEMEmailMergeDocConsoleApi

    'Error Description
    Private msErrorDescription As String
    ''' <summary>
    ''' Nothing is turned into "" on read, so callers can concatenate the result or test its Length.
    ''' </summary>
    Public ReadOnly Property ErrorDescription As String
        Get
            If msErrorDescription Is Nothing Then msErrorDescription = ""
            Return msErrorDescription
        End Get
    End Property

    'Selected flag
    Private mbOK As Boolean
    ''' <summary>
    ''' Only myOK sets mbOK to True, and mySetupForm resets it.
    ''' </summary>
    Public ReadOnly Property OK As Boolean
        Get
            Return mbOK
        End Get
    End Property

    'Select Message
    Public Property SelectMessage As String

    'Selected ID / Name
    Private msSelectedID As String
    ''' <summary>
    ''' SelectedID, like SelectedName, turns Nothing into "". myUndelete relies on this when it
    ''' tests Length on the returned ID.
    ''' </summary>
    Public ReadOnly Property SelectedID As String
        Get
            If msSelectedID Is Nothing Then msSelectedID = ""
            Return msSelectedID
        End Get
    End Property
    Private msSelectedName As String
    Public ReadOnly Property SelectedName As String
        Get
            If msSelectedName Is Nothing Then msSelectedName = ""
            Return msSelectedName
        End Get
    End Property

    ''' <summary>
    ''' Counts every loaded document, including hidden ones that are not shown. myUndelete uses it
    ''' to find out whether any deleted document exists.
    ''' </summary>
    Public ReadOnly Property ItemCount As Integer
        Get
            If mDocList Is Nothing Then
                Return 0
            Else
                Return mDocList.Count
            End If
        End Get
    End Property

    ''' <summary>
    ''' The last list loaded from the server. Edit, copy, delete and OK all turn the list's selected
    ''' key back into a document through FindByEmailMergeDocID on this list.
    ''' </summary>
    Private mDocList As List(Of DorvaZa.EEmailMergeDoc.ConsoleItem)

    'Can view all
    Private mbCanViewAll As Boolean

    'Show hidden
    Private mbShowHidden As Boolean

    'Setup form properties.
    Private mbSetupForUndelete As Boolean
    ''' <summary>
    ''' The mode flags below are set by the Setup_ functions and applied by mySetupForm.
    ''' mbSetupForSend also changes which list is loaded and adds the CanSend check in myOK.
    ''' </summary>
    Private mbSetupForSend As Boolean
    Private mbShowButton_ToolBar As Boolean
    Private mbShowButton_Delete As Boolean
    Private mbShowButton_Undelete As Boolean
    Private mbShow_OkCancel As Boolean
    Private msOKText As String

    ''' <summary>
    ''' Every Setup_ function starts from these defaults, so a mode set by an earlier call on the
    ''' same instance does not carry over.
    ''' </summary>
    Private Sub mySetupInit()
        mbSetupForUndelete = False
        mbSetupForSend = False
        mbShowButton_ToolBar = True
        mbShowButton_Delete = False
        mbShowButton_Undelete = False
        mbShow_OkCancel = True
        msOKText = "OK"
    End Sub

#Region "Setup Form"

    ''' <summary>
    ''' The console mode of the main menu: every button and no OK strip.
    ''' </summary>
    Public Function Setup_Console() As Integer
        ' Delete and Undelete are shown only in this mode; the select modes keep the defaults,
        ' which hide them.
        mySetupInit()
        mbShowButton_Delete = True
        mbShowButton_Undelete = True
        mbShow_OkCancel = False
        Return mySetupForm("")
    End Function

    ''' <summary>
    ''' Picks the document a campaign sends. Only documents the user may send are listed.
    ''' </summary>
    Public Function Setup_EditCampaign(sDefaultID As String) As Integer
        ' A SelectMessage set by the caller is kept, and the default text is used only when it is
        ' blank.
        mySetupInit()
        mbSetupForSend = True
        If String.IsNullOrWhiteSpace(SelectMessage) Then SelectMessage = "Please select an email document below."
        Return mySetupForm(sDefaultID)
    End Function

    ''' <summary>
    ''' Picks the document to send, as a step of a wizard: OK reads Next.
    ''' </summary>
    Public Function Setup_SendEmail_NextButton(sDefaultID As String) As Integer
        mySetupInit()
        mbSetupForSend = True
        msOKText = "Next"
        If String.IsNullOrWhiteSpace(SelectMessage) Then SelectMessage = "Please select an email document below."
        Return mySetupForm(sDefaultID)
    End Function

    ''' <summary>
    ''' Private, but myUndelete calls it on a second instance of this class. The edit toolbar is
    ''' hidden there, so that instance can only pick a document.
    ''' </summary>
    Private Function Setup_Undelete() As Integer
        mySetupInit()
        mbSetupForUndelete = True
        mbShowButton_ToolBar = False
        SelectMessage = "Please select the email document to 'undelete'."
        Return mySetupForm("")
    End Function

    ''' <summary>
    ''' Resets the results, applies the mode flags to the tool strips, and then loads. Exceptions
    ''' give -211.
    ''' </summary>
    Private Function mySetupForm(sDefaultID As String) As Integer

        ' Results are reset on every setup call so a reused form does not report a selection from
        ' an earlier run.
        msErrorDescription = ""
        mbOK = False
        msSelectedID = ""
        msSelectedName = ""
        mbShowHidden = False

        Try
            Icon = My.Resources.Resources.ico101

            ToolStripSelect.Visible = mbShow_OkCancel
            tslMessage.Text = SelectMessage
            tsbOK.Text = msOKText

            ToolStripEdit.Visible = mbShowButton_ToolBar
            tsbDelete.Visible = mbShowButton_Delete
            sepDelete.Visible = mbShowButton_Delete
            tsbUndelete.Visible = mbShowButton_Undelete
            sepUndelete.Visible = mbShowButton_Undelete

            Return mySetupFormPart2(sDefaultID)
        Catch ex As Exception
            msErrorDescription = "Unable to setup form: " & ex.ToString
            Return -211
        End Try

    End Function

    ''' <summary>
    ''' Refresh also uses this to reload from the server without changing the tool strip setup,
    ''' keeping the current selection.
    ''' </summary>
    Private Function mySetupFormPart2(sDefaultID As String) As Integer
        msErrorDescription = ""
        Try
            Dim iRet As Integer = myLoadItems()
            If iRet = 0 Then iRet = myLoadList(sDefaultID)
            Return iRet
        Catch ex As Exception
            msErrorDescription = "Unable to setup form part 2: " & ex.ToString
            Return -211
        End Try
    End Function

#End Region

#Region "Form Function"

    Private Function myLoadItems() As Integer
        Try
            ' Send modes load only the documents the user may send. The other modes pass the
            ' undelete flag, so the undelete list comes from the same call.
            If mbSetupForSend Then
                mDocList = ApiEEmailMergeDocConsole.GetEmailMergeDocConsoleAccessSendAsList(mbCanViewAll, msErrorDescription)
            Else
                mDocList = ApiEEmailMergeDocConsole.GetEmailMergeDocConsoleAccessViewAsList(mbSetupForUndelete, mbCanViewAll, msErrorDescription)
            End If
            ' A Nothing list is a failure, and the message is whatever the call left in
            ' msErrorDescription.
            If mDocList Is Nothing Then Return -101
        Catch ex As Exception
            msErrorDescription = "Unable load items: " & ex.ToString
            Return -211
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Year-month-day order with a 24-hour clock, so sorting the text also sorts the dates in time
    ''' order.
    ''' </summary>
    Private Const mSortableDateFormat As String = "yyyy-MM-dd HH:mm"
    Private Const mcColumnCount As Integer = 5

    Private Function myLoadList(Optional ByVal sSelectKey As String = "") As Integer

        msErrorDescription = ""

        Try
            Dim bGotItems As Boolean = False
            Dim bFoundSelect As Boolean = False

            ' Setting the columns also clears the list, so every reload starts with no rows.
            Dim iRet As Integer = mySetListColumns()

            If iRet = 0 AndAlso mDocList?.Count > 0 Then
                ' The same array is reused for every row; indexes 0 to 4 are written each time, so
                ' no row keeps an earlier row's value.
                Dim cols(mcColumnCount) As String

                ' In undelete mode every document is shown, hidden or not.
                If mbSetupForUndelete Then mbShowHidden = True

                lvwItems.BeginLoading()
                For Each oDoc As DorvaZa.EEmailMergeDoc.ConsoleItem In mDocList
                    If mbShowHidden OrElse (Not oDoc.IsHidden) Then
                        cols(0) = oDoc.DocName
                        cols(1) = oDoc.EditUTCDate.ToLocalTime().ToString(mSortableDateFormat)
                        cols(2) = oDoc.CreateUTCDate.ToLocalTime().ToString(mSortableDateFormat)
                        ' The fourth column holds the deletion date in undelete mode; otherwise it
                        ' holds "No" for hidden documents and "Yes" for the rest.
                        If mbSetupForUndelete Then
                            cols(3) = oDoc.DeleteUTCDate.ToLocalTime().ToString(mSortableDateFormat)
                        ElseIf oDoc.IsHidden Then
                            cols(3) = "No"
                        Else
                            cols(3) = "Yes"
                        End If
                        cols(4) = oDoc.OwnerName

                        ' The default only counts when its row is shown. A hidden document with
                        ' Show Inactive off makes the selection fall back to row 0.
                        If oDoc.EmailMergeDocID = sSelectKey Then bFoundSelect = True
                        bGotItems = True

                        ' A failed row stops the loop, but EndLoading below still runs.
                        iRet = lvwItems.AddRow(oDoc.EmailMergeDocID, cols)
                        If iRet <> 0 Then
                            msErrorDescription = "Unable to add the item to the list. " & oDoc.EmailMergeDocID
                            Exit For
                        End If
                    End If
                Next
                lvwItems.EndLoading()
            End If

            If iRet = 0 Then
                If bGotItems Then
                    ' The list is sorted by name before a row is selected, so the fallback row 0
                    ' is the first row in the sorted order.
                    lvwItems.SortBy(0, True)
                    If bFoundSelect Then
                        lvwItems.SelectRow(sSelectKey)
                    Else
                        lvwItems.SelectRow(0)
                    End If
                End If

                ' Copy, Edit and Delete need a selected row, so they are disabled when the list is
                ' empty.
                tsbCopy.Enabled = bGotItems
                tsbEdit.Enabled = bGotItems
                tsbDelete.Enabled = bGotItems
                ' The button shows the action it will take, the opposite of the current state.
                tsbShowInactive.Text = IIf(mbShowHidden, "Hide Inactive", "Show Inactive").ToString
            End If

            Return iRet
        Catch ex As Exception
            msErrorDescription = "Unable to load the list: " & ex.ToString
            Return -212
        End Try
    End Function

    Private Function mySetListColumns() As Integer
        Try
            Dim sHead(mcColumnCount) As String
            Dim iWid(mcColumnCount) As Integer
            sHead(0) = "Name"
            sHead(1) = "Edited"
            sHead(2) = "Created"
            If mbSetupForUndelete Then
                sHead(3) = "Deleted"
                ' The fourth column is wider in undelete mode because it holds a date instead of
                ' Yes/No.
                iWid(3) = 130
            Else
                sHead(3) = "Active"
                iWid(3) = 50
            End If
            sHead(4) = "Owner"
            iWid(0) = 250
            iWid(1) = 130
            iWid(2) = 130
            iWid(4) = 100

            lvwItems.Clear()
            Return lvwItems.SetColumns(mcColumnCount, sHead, iWid, True)
        Catch ex As Exception
            msErrorDescription = "Unable to set the list columns: " & ex.ToString
            Return -213
        End Try
    End Function

    ''' <summary>
    ''' Reloads after a change and highlights sSelectID.
    ''' </summary>
    Private Function myReload(sSelectID As String) As Integer
        ' Fetches the list from the server again, unlike tsbShowInactive, which only rebuilds rows
        ' from mDocList.
        Dim iRet As Integer = myLoadItems()
        If iRet = 0 Then iRet = myLoadList(sSelectID)
        Return iRet
    End Function

#End Region

#Region "Toolbar"

    Private Sub tsbNew_Click(sender As Object, e As EventArgs) Handles tsbNew.Click
        ' myEditor codes: 0 new, 2 copy, 1 edit.
        If myEditor(0) <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        lvwItems.Focus()
    End Sub

    Private Sub tsbCopy_Click(sender As Object, e As EventArgs) Handles tsbCopy.Click
        If myEditor(2) <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        lvwItems.Focus()
    End Sub

    Private Sub tsbEdit_Click(sender As Object, e As EventArgs) Handles tsbEdit.Click
        If myEditor(1) <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' iStart: 0 new, 1 edit the selected document, 2 new copy of the selected document. The
    ''' list is reloaded when the editor saved.
    ''' </summary>
    Private Function myEditor(iStart As Integer) As Integer
        Dim iRet As Integer
        Try
            Dim oDoc As DorvaZa.EEmailMergeDoc.ConsoleItem = Nothing
            ' Copy and edit both need a selected document; only edit also checks CanEdit.
            If iStart <> 0 Then
                oDoc = ApiEEmailMergeDocConsole.FindByEmailMergeDocID(mDocList, lvwItems.SelectedKey)
                If oDoc Is Nothing Then
                    iRet = -123
                    msErrorDescription = "Please select an item."
                ElseIf iStart = 1 AndAlso Not oDoc.CanEdit Then
                    iRet = -125
                    msErrorDescription = "You do not have permission to edit the selected item."
                End If
            End If

            If iRet = 0 Then
                Dim oEditor As New AccEmEditorApi
                Select Case iStart
                    Case 1
                        iRet = oEditor.EditDocument(Me, oDoc.EmailMergeDocID)
                    Case 2
                        iRet = oEditor.NewDocumentFromCopy(Me, oDoc.EmailMergeDocID)
                    Case Else
                        iRet = oEditor.NewDocument(Me)
                End Select
                If iRet <> 0 Then
                    ' The editor has shown its own message already.
                    msErrorDescription = oEditor.ErrorDescription
                    ' A failure with an empty description counts as success, so the caller shows
                    ' no empty message box.
                    If String.IsNullOrEmpty(msErrorDescription) Then iRet = 0
                ElseIf oEditor.Saved Then
                    ' The list reloads only when the editor saved, and the saved document becomes
                    ' the selected row.
                    iRet = myReload(oEditor.SavedDocID)
                End If
            End If
        Catch ex As Exception
            msErrorDescription = "Error in myEditor: " & ex.ToString
            iRet = -632
        End Try
        Return iRet
    End Function

    Private Sub tsbShowInactive_Click(sender As Object, e As EventArgs) Handles tsbShowInactive.Click
        ' Rebuilds rows from mDocList without a server call and keeps the selected document if it
        ' is still shown.
        mbShowHidden = Not mbShowHidden
        If myLoadList(lvwItems.SelectedKey) <> 0 Then MAIN1.oaMsgBox(Me, ErrorDescription, "")
        lvwItems.Focus()
    End Sub

    Private Sub tsbDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbDelete.Click
        If myDelete() <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' Answering No, or a result that is not saved, returns 0 with nothing changed. After a
    ''' deletion the list reloads with row 0 selected.
    ''' </summary>
    Private Function myDelete() As Integer
        Try
            Dim oSelect As DorvaZa.EEmailMergeDoc.ConsoleItem = ApiEEmailMergeDocConsole.FindByEmailMergeDocID(mDocList, lvwItems.SelectedKey)
            If oSelect Is Nothing Then
                msErrorDescription = "Please select an item to Delete."
                Return -123
            End If
            If Not oSelect.CanDelete Then
                msErrorDescription = "You do not have permission to Delete the selected item."
                Return -125
            End If

            If MAIN1.oaMsgBoxYesNo(Me, "Are you sure you want to delete the item below?" & Environment.NewLine & Environment.NewLine & oSelect.DocName, "", True, False) Then
                Dim rq As New DorvaZa.EEmailMergeDoc.DeleteRequest
                rq.aid = ApiCredentials.gApiAid
                rq.sid = ApiCredentials.gApiSid
                rq.tzid = TimeZoneInfo.Local.Id
                rq.EmailMergeDocID = oSelect.EmailMergeDocID
                Dim api As New OaApiClient.EEmailMergeDoc.Delete(ApiHttpClient.gApiHttpClient)
                If api.DoAction(rq) <> 0 Then
                    msErrorDescription = api.HttpError.Message
                    Return -101
                ElseIf api.ResultObject.PermissionDenied Then
                    msErrorDescription = "Permission denied"
                    Return -102
                ElseIf api.ResultObject.IsSaved Then
                    Return myReload("")
                End If
            End If
        Catch ex As Exception
            msErrorDescription = "Error in myDelete: " & ex.ToString
            Return -634
        End Try
        Return 0
    End Function

    Private Sub tsbUndelete_Click(sender As Object, e As EventArgs) Handles tsbUndelete.Click
        If myUndelete() <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        lvwItems.Focus()
    End Sub

    ''' <summary>
    ''' A second instance of this form, in undelete mode, picks the deleted document.
    ''' </summary>
    Private Function myUndelete() As Integer
        Try
            Dim sSelectID As String = ""
            ' Using disposes the second form, so its selection is copied out before the block
            ' ends.
            Using frm As New frmEMEmailMergeDocConsoleApi
                If frm.Setup_Undelete() <> 0 Then
                    msErrorDescription = frm.ErrorDescription
                    Return -101
                End If
                If frm.ItemCount = 0 Then
                    msErrorDescription = "There are no deleted items to 'undelete'."
                    Return -144
                End If
                frm.ShowDialog(Me)
                If frm.OK Then sSelectID = frm.SelectedID
            End Using

            If sSelectID.Length > 0 Then
                Dim rq As New DorvaZa.EEmailMergeDoc.UndeleteRequest
                rq.aid = ApiCredentials.gApiAid
                rq.sid = ApiCredentials.gApiSid
                rq.tzid = TimeZoneInfo.Local.Id
                rq.EmailMergeDocID = sSelectID
                Dim api As New OaApiClient.EEmailMergeDoc.Undelete(ApiHttpClient.gApiHttpClient)
                If api.DoAction(rq) <> 0 Then
                    msErrorDescription = api.HttpError.Message
                    Return -101
                ElseIf api.ResultObject.PermissionDenied Then
                    msErrorDescription = "Permission denied"
                    Return -102
                End If
                ' Hidden documents are shown so the restored document is visible even if it is
                ' hidden, and the reload then selects it.
                mbShowHidden = True
                Return myReload(sSelectID)
            End If
        Catch ex As Exception
            msErrorDescription = "Error in myUndelete: " & ex.ToString
            Return -634
        End Try
        Return 0
    End Function

    Private Sub tsbRefresh_Click(sender As Object, e As EventArgs) Handles tsbRefresh.Click
        ' Reloads from the server and keeps the current selection when that document is still
        ' listed.
        If mySetupFormPart2(lvwItems.SelectedKey) <> 0 Then MAIN1.oaMsgBox(Me, msErrorDescription, "")
        lvwItems.Focus()
    End Sub

    Private Sub tsbOK_Click(sender As Object, e As EventArgs) Handles tsbOK.Click
        If myOK() <> 0 Then
            MAIN1.oaMsgBox(Me, msErrorDescription, "")
            lvwItems.Focus()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub lvwItems_DoubleClick(sender As Object, e As EventArgs) Handles lvwItems.DoubleClick
        ' Double-click acts as OK only when the OK/Close strip is visible; in the console it edits.
        If ToolStripSelect.Visible Then
            tsbOK_Click(sender, e)
        ElseIf tsbEdit.Visible AndAlso tsbEdit.Enabled Then
            tsbEdit_Click(sender, e)
        End If
    End Sub

    Private Function myOK() As Integer
        ' The selection is cleared first, so a failed OK leaves SelectedID and SelectedName empty.
        msSelectedID = ""
        msSelectedName = ""
        Dim oItem As DorvaZa.EEmailMergeDoc.ConsoleItem = ApiEEmailMergeDocConsole.FindByEmailMergeDocID(mDocList, lvwItems.SelectedKey)
        If oItem Is Nothing Then
            msErrorDescription = "Please make a selection."
            Return -123
        End If
        ' Only the send modes require CanSend; the console and undelete modes accept any listed
        ' document.
        If mbSetupForSend AndAlso Not oItem.CanSend Then
            msErrorDescription = "You do not have permission to send the selected item."
            Return -125
        End If
        msSelectedID = oItem.EmailMergeDocID
        msSelectedName = oItem.DocName
        ' mbOK becomes True only here. Closing the form leaves it False.
        mbOK = True
        Return 0
    End Function

    Private Sub tsbClose_Click(sender As Object, e As EventArgs) Handles tsbClose.Click
        ' Close clears the selection but does not reset mbOK, which mySetupForm resets on the next
        ' setup.
        msSelectedID = ""
        msSelectedName = ""
        Me.Close()
    End Sub

#End Region

End Class
End Namespace
