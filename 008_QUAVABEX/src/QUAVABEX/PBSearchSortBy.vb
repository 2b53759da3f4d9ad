' Decides whether a data ID may be used to sort contact search results, accepting a fixed set of
' contact, phone, address, email and web columns, two whole-record sort keys, and custom-field IDs
' with a GUID suffix. Any other ID, blank input, or a runtime error gives False.
Namespace QUAVABEX
Public NotInheritable Class PBSearchSortBy

    Private Sub New()
    End Sub

    Public Shared Function IsValidSortByNet(ByVal sDataID As String) As Boolean
        On Error GoTo HERR
        ' Blank or whitespace input skips the Select, so the function returns its default False.
        If Not String.IsNullOrWhiteSpace(sDataID) Then
            Select Case sDataID
                Case CsDef.CONTACT_NBR & "Title", CsDef.CONTACT_NBR & "First",
                        CsDef.CONTACT_NBR & "Middle", CsDef.CONTACT_NBR & "Last",
                        CsDef.CONTACT_NBR & "Post", CsDef.CONTACT_NBR & "Nickname",
                        CsDef.CONTACT_NBR & "ReferBy", CsDef.CONTACT_NBR & "Company",
                        CsDef.CONTACT_NBR & "CreateDate", CsDef.CONTACT_NBR & "LastEditDate",
                        "SortByName", "SortByCompany",
                        CsDef.PHONES_NBR & "Country", CsDef.PHONES_NBR & "AreaCode", CsDef.PHONES_NBR & "Number", CsDef.PHONES_NBR & "Type",
                        CsDef.ADDRESSES_NBR & "City", CsDef.ADDRESSES_NBR & "State", CsDef.ADDRESSES_NBR & "Zip", CsDef.ADDRESSES_NBR & "Country", CsDef.ADDRESSES_NBR & "County",
                        CsDef.ADDRESSES_NBR & "Type", CsDef.ADDRESSES_NBR & "Position", CsDef.ADDRESSES_NBR & "Dept", CsDef.ADDRESSES_NBR & "StreetA", CsDef.ADDRESSES_NBR & "Company",
                        CsDef.EMAILS_NBR & "Type", CsDef.EMAILS_NBR & "Address",
                        CsDef.WEBS_NBR & "Type", CsDef.WEBS_NBR & "Address"
                    IsValidSortByNet = True

                ' The owner, creator and editor name IDs are caught here so they return False
                ' instead of reaching the custom-field test.
                Case CsDef.CONTACT_NBR & "OwnerName", CsDef.CONTACT_NBR & "CreateName", CsDef.CONTACT_NBR & "LastEditName"

                Case Else
                    ' AndAlso keeps Substring from running unless the custom prefix is present.
                    If sDataID.StartsWith(CsDef.CSCUST_NBR) AndAlso AccGuidHelper.IsValidGuidAndNotNullGuid(sDataID.Substring(CsDef.CSCUST_NBR.Length), "B") Then
                        IsValidSortByNet = True
                    End If

            End Select
        End If
HEXIT:
        On Error Resume Next
        Exit Function
' Any runtime error lands here, forces False, and Resume HEXIT clears the error before exiting.
HERR:
        IsValidSortByNet = False
        Resume HEXIT
    End Function

End Class  ' PBSearchSortBy
End Namespace
