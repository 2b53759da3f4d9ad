Imports DorvaZa

Namespace QUAVABEX
Public Class frmAccMergeMappings
    'GLOBALS/////////////////////////////////////////////////////////////////////////////

    Private mCustomFields As DorvaZa.ListItems.ListItemsEx
    ''' <summary>
    ''' Both lookups are kept for FieldName, which resolves data IDs to display names.
    ''' </summary>
    Private mFields As FieldList.ContactEditListResult
    Private mCategoryCacheNet As CatCache.CacheListResult

    'EVENTS//////////////////////////////////////////////////////////////////////////////

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next

        ' Hide leaves the form instance in place for the caller.
        Me.Hide()
    End Sub

    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        On Error Resume Next

        MyChangeClick()
    End Sub

    Private Sub MyChangeClick()
        On Error Resume Next

        'Description:   THIS ROUTINE HANDLES THE CLICK EVENT FOR THE CUSTOM FIELD  MAP BUTTON
        'Note:          NO VERIFICATION IS DONE ON THE DUPLICATION OF FIELDS CREATED BY THE
        '               MERGE MAPPING(IE IS ALLOWED TO MAP THE SAME FIELD N TIMES)

        'First make sure that an item is selected in both lists

        Dim iAvailableIndex As Integer = lstFields.SelectedIndex
        Dim iAssignedIndex As Integer = lstMapping.SelectedIndex

        Dim uItem As AccListBoxItem
        'Make sure everything is above 0 because it's all zero based 
        'from the ListBox's Perspective.

        If iAvailableIndex < 0 Then Exit Sub
        If iAssignedIndex < 0 Then Exit Sub
        ' This keeps the index used on Selection within the slot count, even if the list rows and
        ' the slots ever differ.
        If iAssignedIndex >= mCustomFields.Count Then Exit Sub

        'Cast the Variant Version of the Listviews Current Selected Item
        'to an Item that Contains the QUAVABEX Data ID in the ItemTag

        uItem = lstFields.SelectedItem

        'Now Update the Custom Fields Array with the new Item Selected by the User

        If mCustomFields.Selection(iAssignedIndex) = uItem.ItemKey Then
            'Selecting the same data item so don't re-add to the customfields array
        Else
            mCustomFields.Selection(iAssignedIndex) = uItem.ItemKey

            ' The ListBox does not repaint an item whose text changes in place, so the row is
            ' removed and a new one inserted at the same index. Removing it drops the selection,
            ' which is set back afterwards so Map can be pressed again on the same slot.
            lstMapping.Items.RemoveAt(iAssignedIndex)
            lstMapping.Items.Insert(iAssignedIndex, New AccListBoxItem(myCustomMappingDesc(iAssignedIndex)))
            lstMapping.SelectedIndex = iAssignedIndex
        End If

        'Reset the Focus on the Selected Assigned Item
        lstMapping.Focus()

    End Sub

    ''' <summary>
    ''' Returns 0 once the custom merge list is loaded and both lists are shown. Returns -101 if the
    ''' service call fails.
    ''' </summary>
    Public Function SetupForm(ByVal uFields As FieldList.ContactEditListResult, ByVal uCategoryCacheNet As CatCache.CacheListResult) As Integer
        On Error Resume Next

        mFields = uFields
        mCategoryCacheNet = uCategoryCacheNet

        Me.Icon = My.Resources.ico101

        mCustomFields = New DorvaZa.ListItems.ListItemsEx

        Dim request As New DorvaZa.ListItems.GetListRequest

        request.aid = ApiCredentials.gApiAid
        request.sid = ApiCredentials.gApiSid
        request.tzid = TimeZoneInfo.Local.Id

        request.Key = New DorvaZa.ListItems.ListKey
        ' The key must match the one in cmdOK_Click so the list saved there is the list loaded
        ' here.
        request.Key.UserID = "{00000000-0000-0000-0000-000000000000}"
        request.Key.ListType = DorvaZa.ListItems.ListKey.ListType_Enum.CustomMergeFields

        Dim MyStatus As Integer

        Dim client As New OaApiClient.ListItems.GetList(ApiHttpClient.gApiHttpClient)

        ' A nonzero DoAction result means the list was not loaded. The status becomes -101 and
        ' neither list is filled.
        If client.DoAction(request) <> 0 Then
            MyStatus = -101
        Else
            Dim result As DorvaZa.ListItems.GetListResult
            result = client.ResultObject

            mCustomFields.Selection = result.Selection
        End If

        If MyStatus = 0 Then
            Call LoadFields()
            Call DisplayCustomMappings()
        End If

        SetupForm = MyStatus

    End Function

    Private Sub List1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstFields.DoubleClick
        On Error Resume Next

        MyChangeClick()
    End Sub

    Private Sub cmdNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNumber.Click
        On Error Resume Next


        'Description:        THIS SUB HANDLES THE COMMAND  NUMBER USE BUTTON.
        '                    THIS BUTTON ALLOWS THE USER TO INCREASE OR DECREASE
        '                    THE NUMBER OF CUSTOMM FIELDS YOU CAN DEFINE.


        Dim iNum As Integer
        Dim iIndex As Integer

        Dim cNum As String = ""
        Dim cMax As String = "Enter the new number of custom fields below (8 to 160):"

        If InBoxAlphaNum(Me.Text, cMax, mCustomFields.Count.ToString(), 3, cNum) = False Then
            'CANCELED.
            Exit Sub
        End If

        iNum = Val(cNum)

        'if no change in count then just Exit Sub

        iIndex = mCustomFields.Count

        ' Val gives 0 for text that is not a number, so such input is ignored like any count
        ' outside 8 to 160. The same limits appear in the prompt text and must be kept in step
        ' with it.
        If iNum < 8 OrElse iNum > 160 OrElse iNum = iIndex Then
            Exit Sub
        End If

        If iNum < iIndex Then
            'user wants less
            'Remove custom fields
            For i As Integer = iIndex To iNum + 1 Step -1
                mCustomFields.SelectionDelete(i - 1)
            Next
        Else
            'user want more 
            'Add custom fields
            For i As Integer = iIndex + 1 To iNum
                ' New slots get an empty key and so show as unmapped. For example, going from 8 to
                ' 10 adds indices 8 and 9, listed as "Custom 9 = " and "Custom 10 = ".
                mCustomFields.SelectionAdd("", i - 1)
            Next
        End If

        DisplayCustomMappings()

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        On Error Resume Next

        'need to save the Custom Merge Fields
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim request As New DorvaZa.ListItems.SaveListRequest

        request.aid = ApiCredentials.gApiAid
        request.sid = ApiCredentials.gApiSid
        request.tzid = TimeZoneInfo.Local.Id

        request.Key = New DorvaZa.ListItems.ListKey
        request.Key.UserID = "{00000000-0000-0000-0000-000000000000}"
        request.Key.ListType = DorvaZa.ListItems.ListKey.ListType_Enum.CustomMergeFields

        ' The whole slot list is sent, so its length becomes the saved number of slots.
        request.Selection = mCustomFields.Selection

        Dim client As New OaApiClient.ListItems.SaveList(ApiHttpClient.gApiHttpClient)

        If client.DoAction(request) <> 0 Then
            ' On failure the dialog stays open so the user can retry or cancel.
            MAIN1.oaMsgBox(Me, "Unable to save the CustomMergeFields list." & Environment.NewLine & _
                       Environment.NewLine & client.HttpError.Message, "")
            Exit Sub
        End If

        Call Me.Hide()

    End Sub

    'FUNCTIONS /////////////////////////////////////////////////////////////////////


    Private Function myCustomMappingDesc(ByVal iIndex As Integer, Optional ByVal sSeparator As String = " = ") As String

        On Error Resume Next

        Dim cs As String = ""

        myCustomMappingDesc = ""

        If iIndex < 0 OrElse iIndex >= mCustomFields.Count Then
            Exit Function
        End If

        'start the mapping desc with Custom i equals
        myCustomMappingDesc = "Custom " & (iIndex + 1).ToString() & sSeparator

        'add the mapping name
        cs = mCustomFields.Selection(iIndex)

        ' An empty string is passed as the blank text, so an unmapped slot shows nothing after the
        ' separator. The field list shows "< leave blank >" for the same key.
        myCustomMappingDesc = myCustomMappingDesc & FieldName(cs, "")

    End Function

    Private Sub DisplayCustomMappings()

        On Error Resume Next

        Dim i As Integer

        With lstMapping
            'reset the list of custom mappings
            .Items.Clear()

            For i = 0 To mCustomFields.Count - 1
                .Items.Add(New AccListBoxItem(myCustomMappingDesc(i)))
            Next i

            ' The first slot is selected so Map always has a target after the list is rebuilt.
            If .Items.Count > 0 Then .SelectedIndex = 0
        End With
    End Sub

    Private Sub LoadFields()
        On Error Resume Next

        Dim i As Integer

        ' The empty data ID comes first so the user can clear a slot. LoadFields selects it by
        ' default.
        Call AddField("")

        '****These IDs are from AFIDefines and can be found in QUAVABEX by Searching
        'AFIDefines for the Following Defines

        Call AddField("PEX_NameFull")
        Call AddField("PEX_NameTFL")
        Call AddField("PEX_NameLF")
        Call AddField("PEX_NameTFML")
        '*****

        Call AddField("PNA_Title")
        Call AddField("PNA_First")
        Call AddField("PNA_Middle")
        Call AddField("PNA_Last")
        Call AddField("PNA_Post")
        Call AddField("PNA_Nickname")
        Call AddField("PNA_Company")
        Call AddField("PNA_ReferBy")

        For i = 1 To 5
            Call AddField(AccPBFieldID.CreateDataID("PAD_Type", i))
            Call AddField(AccPBFieldID.CreateDataID("PAD_Position", i))
            Call AddField(AccPBFieldID.CreateDataID("PAD_Dept", i))
            Call AddField(AccPBFieldID.CreateDataID("PAD_Company", i))
            Call AddField(AccPBFieldID.CreateDataID("PAD_StreetA", i))
            Call AddField(AccPBFieldID.CreateDataID("PAD_StreetB", i))
            Call AddField(AccPBFieldID.CreateDataID("PAD_City", i))
            Call AddField(AccPBFieldID.CreateDataID("PAD_State", i))
            Call AddField(AccPBFieldID.CreateDataID("PAD_Zip", i))
            Call AddField(AccPBFieldID.CreateDataID("PAD_Country", i))
            Call AddField(AccPBFieldID.CreateDataID("PAD_County", i))
        Next i

        For i = 1 To 10
            Call AddField(AccPBFieldID.CreateDataID("PPH_Type", i))
            Call AddField(AccPBFieldID.CreateDataID("PPH_Country", i))
            Call AddField(AccPBFieldID.CreateDataID("PPH_AreaCode", i))
            Call AddField(AccPBFieldID.CreateDataID("PPH_Number", i))
            Call AddField(AccPBFieldID.CreateDataID("PEX_PhoneFull", i))
            Call AddField(AccPBFieldID.CreateDataID("PEX_PhoneShort", i))
            Call AddField(AccPBFieldID.CreateDataID("PEX_PhoneAreaNumber", i))
        Next i

        For i = 1 To 5
            Call AddField(AccPBFieldID.CreateDataID("PEM_Type", i))
            Call AddField(AccPBFieldID.CreateDataID("PEM_Address", i))
        Next i

        For i = 1 To 5
            Call AddField(AccPBFieldID.CreateDataID("PWB_Type", i))
            Call AddField(AccPBFieldID.CreateDataID("PWB_Address", i))
        Next i

        Call AddField("PNT_Notes")

        '!! these are Contact List1 fields and need to remain in the accelerator menu
        '!! so that the user can map to field names contained in custom mail merge documents
        Call AddField("PEX_FirstListNotes") 'secondary notes
        Call AddField("PPN_Notes") 'secondary notes
        Call AddField("PEX_FirstListPriNotes") 'primary notes

        'custom fields
        If mFields?.CustomFields?.Count > 0 Then

            For Each field In mFields.CustomFields
                Call AddField("PCS_" & field.FieldID)
            Next

        End If

        'Add the movemail fields and sendmail if any were specified for all contacts
        AddField("PCA_One{00000000-0000-0000-0000-000000000000}")
        AddField("PCA_All{00000000-0000-0000-0000-000000000000}")

        'add the movemail fields and sendmail if any were specified for this parent category
        If mCategoryCacheNet?.CatList.Count > 0 Then
            Dim CatCacheNet As CatCache.CacheItem
            For Each CatCacheNet In mCategoryCacheNet.CatList
                ' Only categories whose parent is the ID used for the all-contacts entries above
                ' get their own One and All pair.
                If CatCacheNet.ParentCatID = "{00000000-0000-0000-0000-000000000000}" Then
                    Call AddField("PCA_One" & CatCacheNet.CatID)
                    Call AddField("PCA_All" & CatCacheNet.CatID)
                End If
            Next CatCacheNet
        End If

        'select first item
        lstFields.SelectedIndex = 0

    End Sub

    Private Sub AddField(ByVal sDataID As String)
        On Error Resume Next

        'NOTE - only display names of the fields and not the actual QUAVABEX data ID's
        'we'll ignore all data ID's that are not found in fields nodes since ranges
        'are not included in a merge document.
        Call lstFields.Items.Add(New AccListBoxItem(FieldName(sDataID), lstFields.Items.Count, sDataID))
    End Sub

    Private Function FieldName(ByVal sDataID As String, Optional ByVal sLeaveBlank As String = "< leave blank >") As String
        On Error Resume Next

        FieldName = ""
        If sDataID.Length = 0 Then

            FieldName = sLeaveBlank
        Else

            FieldName = AccPBFieldName.GetFieldName(sDataID, mFields, mCategoryCacheNet, AccPBFieldName.FieldNameType_Enum.Merge)

        End If

    End Function

    Private Sub cmdCopy_Click(sender As Object, e As EventArgs) Handles cmdCopy.Click
        Try
            Dim s As String = ""

            With lstMapping
                For Ndx As Integer = 0 To .Items.Count - 1
                    ' Each row is copied as its shown text, one per line, with a newline after the
                    ' last row too.
                    s = s & CType(.Items.Item(Ndx), AccListBoxItem).ItemString & Environment.NewLine
                Next
            End With
            Clipboard.SetText(s)
        Catch ex As Exception
            MAIN1.oaMsgBox(Me, ex.ToString, "")
        End Try

    End Sub
End Class
End Namespace
