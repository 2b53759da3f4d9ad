Namespace QUAVABEX
''' <summary>
''' Menu handlers for the preference dialogs. Most of them pass the value returned by gbBusyOn back
''' to gBusyOff when they finish, rather than simply switching busy off.
''' </summary>
Module DbMainModOptions
'
' Menu Options Module
'
'20140123 updated to .Net 4.0.
'20160802 added code for Mailing List folders options.
' -----------------------------------------------------------------------------
' Sub:	myPrefGeneral
' Input: 	mainform = Form to set as the parent for the form we are to show
' Output:	None
' Action: Shows Prefrences Contact Text screen
'
'20160710 Removed Pref screens for the Application Window and Mouse options.
Public Sub myPrefGeneral(ByVal mainform As DbmainFrm)
    ' On Error Resume Next keeps going after any failure, so gBusyOff is still reached and the
    ' cursor is still reset at the end.
    On Error Resume Next
    Dim oldbusy As Boolean
'20040916 disable control buttons
    oldbusy = gbBusyOn()
    Cursor.Current = Cursors.WaitCursor

    Using forma As New frmPrefGeneralNet     '20130901 moved to frmPrefGeneralNet.vb
      With forma
        ' If gPBUserRights holds a type other than PBRights, the DirectCast fails. Resume Next
        ' then skips SetupForm, but the dialog is still shown.
        .SetupForm(gPBUserSettings, DirectCast(gPBUserRights, DorvaZa.Rights.PBRights).Contact_Edit)
        Cursor.Current = Cursors.Default

'20060503 didn't show the form due to a Cursor.Current that wasn't reset.
        .ShowDialog(mainform)
      End With    ' forma
    End Using
    Cursor.Current = Cursors.Default

'20040916 enable control buttons
    gBusyOff(oldbusy)

End Sub				'20130701 removed References to PB.

' -----------------------------------------------------------------------------
' Sub:	myPrefWordProcessor
' Input: 	mainform = Form to set as the parent for the form we are to show
' Output:	None
'
'20130901 moves to frmPrefWordProcessorNet.vb
Public Sub myPrefWordProcessor(ByVal mainform As DbmainFrm)
    On Error Resume Next
    Dim oldbusy As Boolean
'20040916 disable control buttons
    oldbusy = gbBusyOn()

    Cursor.Current = Cursors.WaitCursor

    Using myform As New frmPrefWordProcessorNet
    With myform
        .SetupForm()
        ' The wait cursor is dropped before the modal dialog opens. The reset after the Using
        ' block also covers any path that skipped this one.
        Cursor.Current = Cursors.Default
        .ShowDialog(mainform)
    End With
    End Using

    Cursor.Current = Cursors.Default
    gBusyOff(oldbusy)
End Sub				'20130701 removed References to PB.

Public Sub myPrefSetupPublicDocs(ByVal mainform As DbmainFrm)
    On Error Resume Next
    Dim oldbusy As Boolean
'20040916 disable control buttons
    oldbusy = gbBusyOn()

    Cursor.Current = Cursors.WaitCursor

    Using myform As New frmPrefPublicDocPathNet
    With myform
        .SetupForm()
        Cursor.Current = Cursors.Default
        .ShowDialog(mainform)
    End With
    End Using

    Cursor.Current = Cursors.Default
    gBusyOff(oldbusy)

End Sub

Public Sub myPrefReturnAddressApi(ByVal mainform As DbmainFrm)
    ' Brings up the Return Address List.
    On Error Resume Next
    Dim busySaved As Boolean = gbBusyOn()
    ' The wait cursor stays on while the list is fetched from the online service.
    Cursor.Current = Cursors.WaitCursor
    Dim retLi As DorvaZa.ListItems.ReturnAddressEx = Nothing

    Dim oha As OaApiClient.ListItems.GetList = Nothing
    Dim hreq As New DorvaZa.ListItems.GetListRequest With {
        .aid = gApiAid,
        .sid = gApiSid,
        .tzid = TimeZoneInfo.Local.Id,
        .Key = New DorvaZa.ListItems.ListKey With {
            .UserID = gApiUid,
            .ListType = DorvaZa.ListItems.ListKey.ListType_Enum.ReturnAddress
        }
        }

    oha = New OaApiClient.ListItems.GetList(gApiHttpClient)
    ' A nonzero DoAction result means the request failed. The user sees the HTTP error message and
    ' no dialog opens.
    If oha.DoAction(hreq) <> 0 Then
        oaMsgBox(mainform, "Unable to get the return address list." & Environment.NewLine & Environment.NewLine & oha.HttpError.Message, "")
    Else
        Dim retLiSrvr As DorvaZa.ListItems.GetListResult = oha.ResultObject
        ' And convert to an EX object
        retLi = New DorvaZa.ListItems.ReturnAddressEx With {
            .UserID = retLiSrvr.Key.UserID,
            .Selection = retLiSrvr.Selection
        }
        Using ra1p As frmRetAddr1Api = New frmRetAddr1Api
            ra1p.SetupForm(retLi, -1, False)
            Cursor.Current = Cursors.Default ' Use default cursor
            ra1p.ShowDialog(mainform)
            ' Close runs before the Using block disposes the form.
            ra1p.Close()
        End Using
    End If
    Cursor.Current = Cursors.Default
    gBusyOff(busySaved)
End Sub

' -----------------------------------------------------------------------------
' Sub:	myPrefStartup
' Input: 	mainform = Form to set as the parent for the form we are to show
' Output:	None
' Action: Shows Startup screen
'
' Notes:	Called by main program
Public Sub myPrefStartup(ByVal mainform As DbmainFrm)
    On Error Resume Next
    Dim oldbusy As Boolean
'20040916 disable control buttons
    oldbusy = gbBusyOn()

    Using formb As New frmPrefStartupNet     ' Was frmStartupSetup '20130901 moved to frmPrefStartupNet.vb
        formb.SetupForm(gPBUserSettings)
        formb.ShowDialog(mainform)
        formb.Close()
    End Using	'20130208 not closing the form, but the sub was ending.
'20040916 enable control buttons
    gBusyOff(oldbusy)
End Sub

' -----------------------------------------------------------------------------
' Sub:	myPrefSearchInFolder
' Input: 	mainform = Form to set as the parent for the form we are to show
' Output:	None
' Action: Shows Search Options Screen
'
Public Sub myPrefSearchInFolder(ByVal mainform As DbmainFrm)
    On Error Resume Next
    Dim oldbusy As Boolean
    Dim x As Integer                ' Function results

    oldbusy = gbBusyOn()

    ' -1 means no search-context option is checked.
    x = -1
    If mainform.optSearchContext0.Checked Then
        x = 0
    ElseIf mainform.optSearchContext1.Checked Then
        x = 1
    ElseIf mainform.optSearchContext2.Checked Then
        x = 2
    End If
    ' With no option checked, option 2 is used. It is also checked on the main form so the form
    ' matches what the dialog shows.
    If x < 0 Then
        x = 2
        mainform.optSearchContext2.Checked = True
    End If

    Using forma As New frmSearchInFolderNet  '20130901 moved to frmSearchInFolderNet.vb
        forma.SetupForm(x)
        forma.ShowDialog(mainform)
        If forma.bSaved Then
            x = forma.SavedIndex
            ' The main screen is switched to extended mode before the option is set, the same as
            ' in myPrefAdvSearchMode.
            If Not (mainform.PBViewSettings.IsMainScreenMode_Extended()) Then
                mainform.PBViewSettings.SetMainScreenMode_Extended()
                mainform.RedisplayAll(True)
            End If
            ' A SavedIndex outside 0 to 2 leaves the options as they were.
            Select Case x
                Case 0
                    mainform.optSearchContext0.Checked = True
                Case 1
                    mainform.optSearchContext1.Checked = True
                Case 2
                    mainform.optSearchContext2.Checked = True
            End Select
        End If
        forma.Close()
    End Using	'20130208 not closing the form, but the sub was ending.
    gBusyOff(oldbusy)
End Sub

Public Sub myPrefSearchResult(ByVal mainform As DbmainFrm)
''Clone of mnuViewOptSRSortBy

'20040916 disable control buttons
    Dim oldbusy As Boolean: oldbusy = gbBusyOn()

    On Error Resume Next

    mainform.SRDisplay.EditColumns()

'20040916 enable control buttons
    gBusyOff(oldbusy)

 End Sub

' -----------------------------------------------------------------------------
' Sub:	myPrefSortBy
' Input: 	mainform - Form to set as the parent for the form we are to show
' Output:	None
' Action: Shows Sort By option form
'
' Notes:  Actually contains 'Company' options - duplicated in main form itself
'         Called simply by main form
'  20131126 Use frmPrefSortByNet.
Public Sub myPrefSortBy(ByVal mainform As DbmainFrm)
    On Error Resume Next

    ' The sort setting is written back only when the dialog reports a save. Any other close keeps
    ' the old value.
    Using forma As New frmPrefSortByNet
        With forma
            .SetupForm(gPBUserSettings.SortByCompany)
            Cursor.Current = Cursors.Default
            .ShowDialog(mainform)
            If .IsSave Then
                gPBUserSettings.SortByCompany = .SortByCompany
            End If
        End With ' forma
        forma.Close()
    End Using	'20130208 not closing the form, but the sub was ending.
End Sub

' -----------------------------------------------------------------------------
' Sub:	myPrefAdvSearchMode
' Input: 	mainform
' Output:
' Action: Toggles the os used by the Quick Search box
'
Public Sub myPrefAdvSearchMode(ByVal mainform As DbmainFrm)
    On Error Resume Next
'20130219 reset the main screen, this option appears for only the show Extended mode.
    If (Not (mainform.PBViewSettings.IsMainScreenMode_Extended())) Then
        mainform.PBViewSettings.SetMainScreenMode_Extended()
        mainform.RedisplayAll(True)
    End If
' toggle state of AdvSearch flag
    gPBUserSettings.AdvSearch = Not (gPBUserSettings.AdvSearch)
    myViewAdvSearch(mainform, True)
    mainform.rbComboSC0.Focus()
End Sub

''' <summary>
''' Returns True only when the dialog reports that company or user folders were updated.
''' </summary>
Public Function MailingListOptions(ByVal mainform As DbmainFrm) As Boolean
    ' Shows the Maling List folder option screen.

    Dim oldbusy As Boolean = gbBusyOn()

    On Error Resume Next
    Dim changed As Boolean = False
    Using forma As New frmMailingListOptionsNet
        Dim setupRc = forma.SetupForm(mainform)
        ' A nonzero SetupForm result shows a message instead of the dialog, and the function
        ' returns False.
        If setupRc = 0 Then
            Cursor.Current = Cursors.Default ' Use default cursor
            forma.ShowDialog(mainform)
            changed = forma.UpdatedCompanyFolders OrElse forma.UpdatedUserFolders
        Else
            oaMsgBox(mainform, "Unable to show the Mailing List folder options.", "")
        End If
        forma.Close()
    End Using

    gBusyOff(oldbusy)
    Return changed
End Function

End Module
End Namespace
