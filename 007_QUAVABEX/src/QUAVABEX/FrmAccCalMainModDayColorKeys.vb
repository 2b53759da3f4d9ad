' Dialog-driven routines for maintaining day color keys and the links between colors and dates,
' all working on the per-show-index key lists cached in mainform.mDayColorKeysApi. Each routine
' opens a modal form on that cached data. When the user saves, it sends an add, update or
' link-change request through gApiHttpClient, using gApiAid, gApiSid and the local time zone id.
' Results come back as an Integer: 0 for success, -101 when DoAction fails, -102 for permission
' denied, and other negative codes for unexpected errors. After a successful save, the key HTML is
' redrawn from the cached list or the main form data is reloaded.
Imports OaApiClient.CalColorDate
Imports OaApiClient.CalDayColor
Imports DorvaZa.CalColorDate
Imports DorvaZa.CalDayColor
Namespace QUAVABEX
Module FrmAccCalMainModDayColorKeys

    ''' <summary>
    ''' Lets the user choose which color keys are linked to a single date for one owner. It fetches
    ''' that day's links, shows them in frmDayColorSelectApi, and sends only the additions and
    ''' deletions the form reports. An out-of-range iShowIndex, such as the default -1, falls back
    ''' to mainform.DefaultShowIndex. Cancelling the dialog returns 0 with no request and no reload.
    ''' </summary>
    Function DayColorsEdit(ByVal mainform As frmAccCalMain _
            , ByVal dDate As Date _
            , Optional ByVal iShowIndex As Integer = -1) As Integer

        On Error GoTo ErrHandler
        Dim iRet As Integer
        Dim sMsg As String = ""
        ' The result is kept so CalBusyOff at ErrExit can receive it; the normal path and
        ' ErrHandler both end at ErrExit.
        Dim bCalBusy As Boolean = mMainCal2.bCalBusyOn()

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        If iShowIndex < 0 OrElse iShowIndex >= mainform.ShowUidCount Then
            iShowIndex = mainform.DefaultShowIndex
        End If

        Dim olistK As DayColorListResult = mainform.mDayColorKeysApi(iShowIndex)
        Dim sUid As String = olistK.OwnerUid
        Dim bSaved As Boolean

        ' get I am linked to data 
        Dim olistD As ColorDateListResult = Nothing
        ' StartDate dDate with TotalDays 1 limits the fetch to the single day being edited.
        ' Inactive links are excluded.
        Dim rListDateRequest As New ColorDateListRequest With
            {
                .aid = gApiAid,
                .sid = gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .OwnerUid = sUid,
                .StartDate = dDate,
                .TotalDays = 1,
                .IncludeInactive = False
            }

        Dim rDateAction As New ColorDateList(gApiHttpClient)
        ' A nonzero DoAction result sets iRet to -101. Later steps test iRet = 0, so the dialog
        ' never opens after a failed fetch.
        If rDateAction.DoAction(rListDateRequest) <> 0 Then
            sMsg = rDateAction.HttpError.Message
            iRet = -101

        Else

            Dim rListDateResult As ColorDateListResult = rDateAction.ResultObject

            If rListDateResult.PermissionDenied Then
                sMsg = "Permission denied"
                iRet = -102
            Else
                olistD = rListDateResult

                ' Replacing Nothing with an empty list gives the select form a usable collection
                ' when the day has no links.
                If olistD.ColorDates Is Nothing Then
                    olistD.ColorDates = New List(Of ColorDateItem)
                End If
            End If
        End If


        If iRet = 0 Then

            Using selectForm As New frmDayColorSelectApi
                With selectForm
                    .SetupForm(dDate, olistK, olistD, gCalUserSettings, mainform.DefaultUserName(iShowIndex))

                    Cursor.Current = System.Windows.Forms.Cursors.Default
                    .ShowDialog(mainform)

                    If .bSaved Then
                        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                        ' With ?. the Count is Nothing when a list is Nothing, and that comparison
                        ' is not True. So a request is sent only when at least one list has
                        ' entries, and a save with no changes leaves bSaved False.
                        If .LinksToAdd?.Count > 0 OrElse .LinksToDelete?.Count > 0 Then

                            Dim rLinkReturn As UpdateLinksResult

                            Dim rLinkRequest As New UpdateLinksRequest With
                                {
                                    .aid = gApiAid,
                                    .sid = gApiSid,
                                    .tzid = TimeZoneInfo.Local.Id,
                                    .AddColors = selectForm.LinksToAdd,
                                    .DeleteColors = selectForm.LinksToDelete
                                }

                            Dim rLinkAction As New UpdateLinks(gApiHttpClient)
                            If rLinkAction.DoAction(rLinkRequest) <> 0 Then
                                iRet = -101
                                sMsg = rLinkAction.HttpError.Message
                            Else
                                rLinkReturn = rLinkAction.ResultObject
                                If rLinkReturn.PermissionDenied Then
                                    sMsg = "Permission denied"
                                    iRet = -102
                                Else
                                    ' bSaved follows the server's IsSaved flag, not the dialog's
                                    ' bSaved, so the reload happens only on a server-confirmed
                                    ' save.
                                    bSaved = rLinkReturn.IsSaved
                                End If
                            End If
                        End If
                    End If
                End With
            End Using
        End If

        ' The reload centres on calTrio.FocusDate, not dDate, so it refreshes the range currently
        ' shown.
        If bSaved Then
            ' just reload, it is easier than doing fancy logic
            Call mainform.LoadData(mainform.calTrio.FocusDate, True, False, True, False, False, False, False, False, False, False, False, False)
        End If

ErrExit:
        ' Resume Next here stops a failure in the cursor reset, message box or CalBusyOff from
        ' jumping back to ErrHandler and looping.
        On Error Resume Next
        Cursor.Current = System.Windows.Forms.Cursors.Default
        If sMsg.Length > 0 Then
            oaMsgBox(mainform, sMsg)
        End If

        Call CalBusyOff(bCalBusy)
        DayColorsEdit = iRet
        Exit Function

ErrHandler:
        sMsg = "Unable to save the day colors" & Environment.NewLine & Err.Description
        ' -349 marks an unexpected runtime error, as distinct from the -101 and -102 API outcomes.
        iRet = -349
        Resume ErrExit

    End Function


    ''' <summary>
    ''' Renders the cached key list for lIndex as HTML into rbWebColorKey, honouring
    ''' mbShowInactiveColorKeys. Any runtime error returns -4 without showing a message. This
    ''' routine does not touch the busy flag.
    ''' </summary>
    Function ShowDayColorKeys(ByVal mainform As frmAccCalMain, ByVal lIndex As Integer) As Integer

        On Error GoTo ErrHandler
        Dim iRet As Integer
        Dim sCalUserName As String = mainform.DefaultUserName(lIndex)

        ' The "for " prefix is added only when a name exists, so an empty name leaves no dangling
        ' word.
        If sCalUserName.Length > 0 Then
            sCalUserName = "for " & sCalUserName
        End If

        Dim hDayColors As New HtmlCalDayColors
        Dim sBody As String

        hDayColors.SetupDayColorKey(mainform.mbShowInactiveColorKeys, sCalUserName)
        sBody = hDayColors.FormatDayColorsApi(mainform.mDayColorKeysApi(lIndex))

        Call mainform.rbWebColorKey.WriteWebBrowser(sBody)

ErrExit:
        On Error Resume Next
        ShowDayColorKeys = iRet
        Exit Function

ErrHandler:
        iRet = -4
        Resume ErrExit
    End Function

    ''' <summary>
    ''' Creates a new color key owned by the cached list's OwnerUid. An out-of-range lIndex falls
    ''' back to 0, not to DefaultShowIndex as in DayColorsEdit.
    ''' </summary>
    Function DayColorKeyNew(ByVal mainform As frmAccCalMain, lIndex As Integer) As Integer

        On Error GoTo ErrHandler
        Dim iRet As Integer
        Dim sMsg As String = ""
        Dim bLoad As Boolean
        Dim bCalBusy As Boolean = mMainCal2.bCalBusyOn()

        If lIndex < 0 OrElse lIndex >= mainform.ShowUidCount Then
            lIndex = 0
        End If
        Dim olistK As DayColorListResult = mainform.mDayColorKeysApi(lIndex)
        If olistK.DayColors Is Nothing Then
            olistK.DayColors = New List(Of DayColorItem)
        End If
        Dim sCalUserName As String = mainform.DefaultUserName(lIndex)

        ' The form edits this object in place. The same instance is sent to the server and then
        ' inserted into the cached list, so the ColorID assigned at the add also appears in the
        ' list.
        Dim rDayColor As New DayColorItem
        rDayColor.OwnerUid = olistK.OwnerUid


        Using oForm As New frmDayColorEditApi
            With oForm
                .SetupForm(rDayColor, sCalUserName)

                Cursor.Current = System.Windows.Forms.Cursors.Default
                .ShowDialog(mainform)

                If .bSaved Then
                    Dim rRequest As New AddRequest With
                        {
                            .aid = gApiAid,
                            .sid = gApiSid,
                            .tzid = TimeZoneInfo.Local.Id,
                            .DayColor = rDayColor
                        }

                    Dim rAction As New Add(gApiHttpClient)
                    If rAction.DoAction(rRequest) <> 0 Then
                        sMsg = "Unable to save the new day color" & Environment.NewLine & rAction.HttpError.Message
                        iRet = -101
                    Else
                        Dim rResult As AddResult = rAction.ResultObject
                        If rResult.PermissionDenied Then
                            sMsg = "Permission denied"
                            iRet = -102
                        Else
                            rDayColor.ColorID = rResult.ColorID
                        End If
                    End If

                    If iRet = 0 Then
                        ' insert in the list
                        Dim iNdx As Integer
                        ' Ordered, case-insensitive insert that counts the names at or below the
                        ' new one and stops at the first greater name. Example: with Blue, Green,
                        ' Red and a new "lime", LIME stops at RED, iNdx becomes 2, and the list
                        ' becomes Blue, Green, lime, Red. A duplicate name lands after its
                        ' existing twins.
                        Dim sSearch As String = rDayColor.ColorName.ToUpper

                        For Each orule As DayColorItem In olistK.DayColors
                            If orule.ColorName.ToUpper > sSearch Then
                                Exit For
                            Else
                                iNdx += 1
                            End If
                        Next

                        olistK.DayColors.Insert(iNdx, rDayColor)
                        bLoad = True
                    End If
                End If
            End With
        End Using

        ' Redraws from the cached list just updated, with no new fetch from the server.
        If bLoad Then
            'reload the html from the api we have
            ShowDayColorKeys(mainform, lIndex)
        End If

ErrExit:
        On Error Resume Next
        If sMsg.Length > 0 Then
            oaMsgBox(mainform, sMsg)
        End If

        Call CalBusyOff(bCalBusy)
        DayColorKeyNew = iRet
        Exit Function

ErrHandler:
        sMsg = "Unable to save the day color" & Environment.NewLine & Err.Description
        iRet = -342

        Resume ErrExit

    End Function

    ''' <summary>
    ''' Edits an existing key found by ColorID in the cached list, using Try/Finally in place of On
    ''' Error. An unknown ColorID shows nothing and returns 0.
    ''' </summary>
    Function DayColorKeyEdit(ByVal mainform As frmAccCalMain, _
                ByVal sColorID As String, _
                lIndex As Integer) As Integer

        Dim iRet As Integer
        Dim sMsg As String = ""
        Dim bLoad As Boolean
        Dim bCalBusy As Boolean = mMainCal2.bCalBusyOn()

        Try
            If lIndex < 0 OrElse lIndex >= mainform.ShowUidCount Then
                lIndex = 0
            End If
            Dim olistK As DayColorListResult = mainform.mDayColorKeysApi(lIndex)
            If olistK.DayColors Is Nothing Then
                olistK.DayColors = New List(Of DayColorItem)
            End If
            Dim sCalUserName As String = mainform.DefaultUserName(lIndex)
            ' Find returns the first key whose ColorID matches, or Nothing.
            Dim rDayColor As DayColorItem = olistK.DayColors.Find(Function(p) p.ColorID = sColorID)

            If (rDayColor IsNot Nothing) Then


                Using oForm As New frmDayColorEditApi
                    With oForm
                        .SetupForm(rDayColor, sCalUserName)

                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        .ShowDialog(mainform)

                        If .bSaved Then
                            Dim rRequest As New UpdateRequest With
                                {
                                    .aid = gApiAid,
                                    .sid = gApiSid,
                                    .tzid = TimeZoneInfo.Local.Id,
                                    .DayColor = rDayColor
                                }

                            Dim rAction As New Update(gApiHttpClient)
                            If rAction.DoAction(rRequest) <> 0 Then
                                sMsg = "Unable to update the new day color" & Environment.NewLine & rAction.HttpError.Message
                                iRet = -101
                            ElseIf rAction.ResultObject.PermissionDenied Then
                                sMsg = "Permission denied"
                                iRet = -102
                            Else
                                bLoad = True
                            End If

                        End If
                    End With
                End Using
            End If

            If bLoad Then
                ' A successful update triggers a full LoadData around calTrio.FocusDate, whereas
                ' DayColorKeyNew only redraws the key HTML.
                mainform.LoadData(mainform.calTrio.FocusDate, True, True, True, False, False, False, False, False, False, False, False, False)
            End If

        Catch ex As Exception
            ' ex.ToString puts the exception type and stack trace into the message shown to the
            ' user.
            sMsg = "Unable to save the day color" & Environment.NewLine & ex.ToString
            iRet = -344


        Finally
            ' Finally runs after success and after an exception, so the message is shown at most
            ' once and the busy flag is always released.
            If sMsg.Length > 0 Then
                oaMsgBox(mainform, sMsg)
            End If

            Call CalBusyOff(bCalBusy)

        End Try

        Return iRet
    End Function

End Module
End Namespace
