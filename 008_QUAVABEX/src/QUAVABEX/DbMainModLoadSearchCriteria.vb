' Loads the user's chosen search fields from the remote list service and writes them back. A
' stored list is used only if it passes validation; every failure path ends in the fixed default
' set. Saving reports no errors to the caller.
Imports DorvaZa.ListItems

Namespace QUAVABEX
Friend Module DbMainModLoadSearchCriteria

    ''' <summary>
    ''' Expected length of a stored list, matching the eight IDs in SetDefaultSearchCriteria.
    ''' </summary>
    Private Const accPBSearchCriteria_Count As Integer = 8


    Public Function LoadSearchCriteria2() As AccItemSearchIDs

        Dim iReturn As Integer
        Dim bFound As Boolean

        Dim uSearchCriteria As AccItemSearchIDs = Nothing
        Dim lstSelection As List(Of String) = Nothing

        On Error GoTo Error_Routine

        Dim getListReq As New GetListRequest With {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .Key = New ListKey With {
                .UserID = ApiCredentials.gApiUid,
                .ListType = ListKey.ListType_Enum.SearchCriteria
            }
        }
        Dim getListApi As New OaApiClient.ListItems.GetList(ApiHttpClient.gApiHttpClient)
        ' A failed call sets iReturn to -101, which skips validation so the defaults are used.
        If getListApi.DoAction(getListReq) <> 0 Then
            iReturn = -101
            Dim sError As String = "Unable to get the SearchCriteria list." & Environment.NewLine & Environment.NewLine &
                getListApi.HttpError.Message
        Else
            Dim resListItems As GetListResult = getListApi.ResultObject
            lstSelection = resListItems.Selection
        End If

        If iReturn = 0 Then
            If lstSelection IsNot Nothing Then
                ' Only a list with exactly eight entries is accepted. Any other length falls back
                ' to the defaults.
                If lstSelection.Count = accPBSearchCriteria_Count Then
                    uSearchCriteria = New AccItemSearchIDs

                    ' Only indexes 0..6 are checked. The eighth stored entry is ignored and
                    ' replaced by "PCA_Name" after the loop.
                    For iIndex As Integer = 0 To lstSelection.Count - 2 ' auch PCA_Name (oder Folder_Name) als default hernehmen, 
                        ' dafür gibt es aber eine View und nicht ItemID - deshalb kann kein Eintrag kommen
                        bFound = False
                        If PBSearchFields.IsSearchableFieldID(lstSelection(iIndex)) Then
                            bFound = True
                            uSearchCriteria.Add(New AccItemSearchID With {.ItemID = lstSelection(iIndex)})
                        End If

                        ' The first unsearchable ID stops the loop with bFound False. Any
                        ' partially built criteria are then discarded in favour of the defaults.
                        If Not bFound Then
                            Exit For
                        End If
                    Next

                    If bFound Then
                        uSearchCriteria.Add(New AccItemSearchID With {.ItemID = "PCA_Name"})
                        GoTo lbl_Exit
                    End If
                End If
            End If
        End If


lbl_Exit:
        On Error GoTo 0

        ' bFound is False after a failed call, a missing list, a wrong count, an invalid ID or a
        ' runtime error, so each of these returns the defaults.
        If Not bFound Then
            uSearchCriteria = SetDefaultSearchCriteria()
        End If

        LoadSearchCriteria2 = uSearchCriteria

        Exit Function

Error_Routine:
        bFound = False

        Resume lbl_Exit
    End Function


    Public Sub SaveSearchCriteria2(ByVal uSearchCriteria As AccItemSearchIDs)

        ' Errors are skipped silently, so the caller never learns whether the save succeeded.
        On Error Resume Next
        Dim lstSearchItemIDs = New List(Of String)

        ' IDs are sent in collection order, which is the order LoadSearchCriteria2 reads back and
        ' validates. Saving anything other than eight IDs makes the next load fall back to the
        ' defaults.
        For Each uSearchCriteriaID As AccItemSearchID In uSearchCriteria
            lstSearchItemIDs.Add(uSearchCriteriaID.ItemID)
        Next

        Dim saveListReq As New SaveListRequest With {
            .aid = ApiCredentials.gApiAid,
            .sid = ApiCredentials.gApiSid,
            .tzid = TimeZoneInfo.Local.Id,
            .Key = New ListKey With {
                .UserID = ApiCredentials.gApiUid,
                .ListType = ListKey.ListType_Enum.SearchCriteria
            },
            .Selection = lstSearchItemIDs
        }

        Dim saveListApi As New OaApiClient.ListItems.SaveList(ApiHttpClient.gApiHttpClient)
        If saveListApi.DoAction(saveListReq) <> 0 Then
            Dim sError As String = "Unable to save the SearchCriteria list." & Environment.NewLine & Environment.NewLine &
                saveListApi.HttpError.Message
        End If

    End Sub

    ''' <summary>
    ''' Builds the eight fallback criteria, with "PCA_Name" last, in the same position
    ''' LoadSearchCriteria2 appends it.
    ''' </summary>
    Public Function SetDefaultSearchCriteria() As AccItemSearchIDs

        On Error Resume Next

        Dim uCriterias As New AccItemSearchIDs
        uCriterias.Add(New AccItemSearchID With {.ItemID = "PNA_Last"})
        uCriterias.Add(New AccItemSearchID With {.ItemID = "PNA_First"})
        uCriterias.Add(New AccItemSearchID With {.ItemID = "PEX_AnyCompany"})
        uCriterias.Add(New AccItemSearchID With {.ItemID = "PAD_City"})
        uCriterias.Add(New AccItemSearchID With {.ItemID = "PAD_Zip"})
        uCriterias.Add(New AccItemSearchID With {.ItemID = "PPH_Number"})
        uCriterias.Add(New AccItemSearchID With {.ItemID = "PEM_Address"})
        uCriterias.Add(New AccItemSearchID With {.ItemID = "PCA_Name"})

        Return uCriterias

    End Function

End Module
End Namespace
