' Builds and checks the field IDs a contact search may look in; each ID joins a table prefix
' constant from CsDef to a column name. The two list builders fill a caller's array in a fixed
' order and return how many slots they used, so callers loop to that count. SearchableFieldIDList
' drops fields whose features are turned off in AccLogin4.gFeatureStatus, while the text-format
' list keeps them all. IsSearchableFieldID checks a single ID against a wider fixed set and
' accepts custom-field IDs by their GUID suffix.
Imports DorvaZa.FieldList

Namespace QUAVABEX
Public Class PBSearchFields

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Fills sList from index 0 and returns the count; with every feature flag on, the fixed part
    ''' holds 41 IDs, followed by custom fields in the order uFields.CustomFields gives them (with
    ''' three custom fields, the fixed IDs use indices 0 to 40, the custom ones 41 to 43, and 44 is
    ''' returned).
    ''' </summary>
    Public Shared Function SearchableFieldIDList(ByRef sList() As String, Optional uFields As ContactEditListResult = Nothing) As Integer
        ' Return an array of fields which are searchable. Used before the
        ' searching for strings in the fields. Returns the number of
        ' elements in sList.
        
        On Error Resume Next
        
        ' Earlier contents of sList are discarded; VB bounds are inclusive, so the array gets
        ' PSEARCH_FIELD_MAX + 1 slots, and slots past the returned count stay Nothing.
        ReDim sList(CsDef.PSEARCH_FIELD_MAX)
        Dim nList As Integer = 0
        
        ' Each line stores an ID at the current count and then advances it, so nList is both the
        ' next free index and the number filled so far.
        sList(nList) = CsDef.CONTACT_NBR & "Title" : nList += 1
        sList(nList) = CsDef.CONTACT_NBR & "First" : nList += 1
        sList(nList) = CsDef.CONTACT_NBR & "Middle" : nList += 1
        sList(nList) = CsDef.CONTACT_NBR & "Last" : nList += 1
        sList(nList) = CsDef.CONTACT_NBR & CsDef.CSPOST_NBR : nList += 1
        sList(nList) = CsDef.CONTACT_NBR & "Nickname" : nList += 1
        sList(nList) = CsDef.EXTRA_NBR & "AnyCompany" : nList += 1
        sList(nList) = CsDef.CONTACT_NBR & "Company" : nList += 1
        ' A disabled feature's IDs are left out entirely rather than left blank, which moves every
        ' later entry down one slot.
        If Not AccLogin4.gFeatureStatus.IsDisableReferralField Then
            sList(nList) = CsDef.CONTACT_NBR & "ReferBy" : nList += 1
        End If
        sList(nList) = CsDef.CONTACT_NBR & "CreateDate" : nList += 1
        sList(nList) = CsDef.CONTACT_NBR & "LastEditDate" : nList += 1
        sList(nList) = CsDef.CONTACT_NBR & "OwnerUid" : nList += 1

        sList(nList) = CsDef.ADDRESSES_NBR & "Type" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "Position" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "Dept" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & CsDef.PCOMPANY_NBR : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "StreetA" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "StreetB" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "City" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "State" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "Zip" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "Country" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "County" : nList += 1

        sList(nList) = CsDef.PHONES_NBR & "Type" : nList += 1
        sList(nList) = CsDef.PHONES_NBR & "AreaCode" : nList += 1
        sList(nList) = CsDef.PHONES_NBR & "Country" : nList += 1
        sList(nList) = CsDef.PHONES_NBR & "Number" : nList += 1
        sList(nList) = CsDef.PHONES_NBR & "Extension" : nList += 1

        sList(nList) = CsDef.EMAILS_NBR & "Type" : nList += 1
        sList(nList) = CsDef.EMAILS_NBR & "Address" : nList += 1

        sList(nList) = CsDef.WEBS_NBR & "Type" : nList += 1
        sList(nList) = CsDef.WEBS_NBR & "Address" : nList += 1
        
        sList(nList) = CsDef.NOTES_NBR & "Notes" : nList += 1
        sList(nList) = CsDef.PNOTE_NBR & "Notes" : nList += 1
        sList(nList) = CsDef.EXTRA_NBR & "AnyNotes" : nList += 1
        If Not AccLogin4.gFeatureStatus.IsDisableIntels Then
            sList(nList) = CsDef.INTELS_NBR & "Desc" : nList += 1
        End If
 
        If Not AccLogin4.gFeatureStatus.IsDisableContactLog Then
            sList(nList) = CsDef.LOG_NBR & "Desc" : nList += 1
        End If

        If Not AccLogin4.gFeatureStatus.IsDisableDocLink Then
            sList(nList) = CsDef.DOCS_NBR & "Desc" : nList += 1
            sList(nList) = CsDef.DOCS_NBR & "File" : nList += 1
        End If

        If Not AccLogin4.gFeatureStatus.IsDisableContactLink Then
            sList(nList) = CsDef.IREL_NBR & "Desc" : nList += 1
        End If

        sList(nList) = CsDef.EXTRA_NBR & "AnyCustomText" : nList += 1

        ' The null-conditional chain yields Nothing when uFields or its CustomFields is Nothing,
        ' and If treats that as False, so the default argument simply skips custom fields.
        If uFields?.CustomFields?.Count > 0 Then
            ' Preserve keeps the entries already written; the new bound nList + Count leaves room
            ' for every custom field plus one spare slot, and when smaller than PSEARCH_FIELD_MAX
            ' it only trims unused slots.
            ReDim Preserve sList(nList + uFields.CustomFields.Count)
            For Each z As ContactEditCustomItem In uFields.CustomFields
                ' A custom field's ID is the custom prefix followed by its FieldID, the shape
                ' IsSearchableFieldID tests for in its Case Else.
                sList(nList) = CsDef.CSCUST_NBR & z.FieldID
                nList += 1
            Next z
        End If

        ' Use this count rather than UBound(sList), since the array may hold unfilled slots beyond
        ' it.
        Return nList
        
    End Function    'SearchableFieldIDList

    ''' <summary>
    ''' Same layout as SearchableFieldIDList, but ignores the feature flags, leaves out CreateDate,
    ''' LastEditDate and OwnerUid, and adds only custom fields marked as text, giving 38 fixed IDs.
    ''' </summary>
    Public Shared Function SearchableFieldIDTextFormatList(ByRef sList() As String, Optional uFields As ContactEditListResult = Nothing) As Integer
        ' Return an array of TextFormat fields which are searchable. Used before the
        ' searching for strings in the fields. Returns the number of
        ' elements in sList.
        
        On Error Resume Next
        
        ReDim sList(CsDef.PSEARCH_FIELD_MAX)
        Dim nList As Integer = 0
        
        sList(nList) = CsDef.CONTACT_NBR & "Title" : nList += 1
        sList(nList) = CsDef.CONTACT_NBR & "First" : nList += 1
        sList(nList) = CsDef.CONTACT_NBR & "Middle" : nList += 1
        sList(nList) = CsDef.CONTACT_NBR & "Last" : nList += 1
        sList(nList) = CsDef.CONTACT_NBR & CsDef.CSPOST_NBR : nList += 1
        sList(nList) = CsDef.CONTACT_NBR & "Nickname" : nList += 1
        sList(nList) = CsDef.EXTRA_NBR & "AnyCompany" : nList += 1
        sList(nList) = CsDef.CONTACT_NBR & "Company" : nList += 1
        sList(nList) = CsDef.CONTACT_NBR & "ReferBy" : nList += 1

        sList(nList) = CsDef.ADDRESSES_NBR & "Type" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "Position" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "Dept" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & CsDef.PCOMPANY_NBR : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "StreetA" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "StreetB" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "City" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "State" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "Zip" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "Country" : nList += 1
        sList(nList) = CsDef.ADDRESSES_NBR & "County" : nList += 1

        sList(nList) = CsDef.PHONES_NBR & "Type" : nList += 1
        sList(nList) = CsDef.PHONES_NBR & "AreaCode" : nList += 1
        sList(nList) = CsDef.PHONES_NBR & "Country" : nList += 1
        sList(nList) = CsDef.PHONES_NBR & "Number" : nList += 1
        sList(nList) = CsDef.PHONES_NBR & "Extension" : nList += 1

        sList(nList) = CsDef.EMAILS_NBR & "Type" : nList += 1
        sList(nList) = CsDef.EMAILS_NBR & "Address" : nList += 1

        sList(nList) = CsDef.WEBS_NBR & "Type" : nList += 1
        sList(nList) = CsDef.WEBS_NBR & "Address" : nList += 1
        
        sList(nList) = CsDef.NOTES_NBR & "Notes" : nList += 1
        sList(nList) = CsDef.PNOTE_NBR & "Notes" : nList += 1
        sList(nList) = CsDef.EXTRA_NBR & "AnyNotes" : nList += 1
        sList(nList) = CsDef.INTELS_NBR & "Desc" : nList += 1
        sList(nList) = CsDef.LOG_NBR & "Desc" : nList += 1
        sList(nList) = CsDef.DOCS_NBR & "Desc" : nList += 1
        sList(nList) = CsDef.DOCS_NBR & "File" : nList += 1
        sList(nList) = CsDef.IREL_NBR & "Desc" : nList += 1

        sList(nList) = CsDef.EXTRA_NBR & "AnyCustomText" : nList += 1

        If uFields?.CustomFields?.Count > 0 Then
            ' The array is sized for every custom field even though non-text ones are skipped;
            ' with three custom fields of which two are text, the bound becomes 41 and 40 is
            ' returned.
            ReDim Preserve sList(nList + uFields.CustomFields.Count)
            For Each z As ContactEditCustomItem In uFields.CustomFields
                ' nList advances only inside this branch, so skipped non-text fields leave no gaps
                ' in the list.
                If z.IsFieldText Then
                    sList(nList) = CsDef.CSCUST_NBR & z.FieldID
                    nList += 1
                End If
            Next z
        End If


        Return nList
        
    End Function    'SearchableFieldIDTextFormatList

    ''' <summary>
    ''' Unlike the list builders, this check ignores the feature flags and also accepts Eid and the
    ''' CCA Name field, which neither list produces; an ID outside the fixed set passes only as a
    ''' custom-field ID.
    ''' </summary>
    Public Shared Function IsSearchableFieldID(ByVal sFieldID As String) As Boolean

        Select Case sFieldID
            Case CsDef.CONTACT_NBR & "Eid",
                    CsDef.CONTACT_NBR & "OwnerUid",
                    CsDef.CONTACT_NBR & "Title",
                    CsDef.CONTACT_NBR & "First",
                    CsDef.CONTACT_NBR & "Middle",
                    CsDef.CONTACT_NBR & "Last",
                    CsDef.CONTACT_NBR & CsDef.CSPOST_NBR,
                    CsDef.CONTACT_NBR & "Nickname",
                    CsDef.CONTACT_NBR & "Company",
                    CsDef.CONTACT_NBR & "ReferBy",
                    CsDef.CONTACT_NBR & "CreateDate",
                    CsDef.CONTACT_NBR & "LastEditDate",
                    CsDef.ADDRESSES_NBR & "Type",
                    CsDef.ADDRESSES_NBR & "Position",
                    CsDef.ADDRESSES_NBR & "Dept",
                    CsDef.ADDRESSES_NBR & CsDef.PCOMPANY_NBR,
                    CsDef.ADDRESSES_NBR & "StreetA",
                    CsDef.ADDRESSES_NBR & "StreetB",
                    CsDef.ADDRESSES_NBR & "City",
                    CsDef.ADDRESSES_NBR & "State",
                    CsDef.ADDRESSES_NBR & "Zip",
                    CsDef.ADDRESSES_NBR & "Country",
                    CsDef.ADDRESSES_NBR & "County",
                    CsDef.PHONES_NBR & "Type",
                    CsDef.PHONES_NBR & "AreaCode",
                    CsDef.PHONES_NBR & "Country",
                    CsDef.PHONES_NBR & "Number",
                    CsDef.PHONES_NBR & "Extension",
                    CsDef.EMAILS_NBR & "Type",
                    CsDef.EMAILS_NBR & "Address",
                    CsDef.WEBS_NBR & "Type",
                    CsDef.WEBS_NBR & "Address",
                    CsDef.NOTES_NBR & "Notes",
                    CsDef.PNOTE_NBR & "Notes",
                    CsDef.EXTRA_NBR & "AnyCompany",
                    CsDef.EXTRA_NBR & "AnyNotes",
                    CsDef.INTELS_NBR & "Desc",
                    CsDef.LOG_NBR & "Desc",
                    CsDef.DOCS_NBR & "Desc",
                    CsDef.DOCS_NBR & "File",
                    CsDef.IREL_NBR & "Desc",
                    CsDef.CCA_NBR & "Name",
                    CsDef.EXTRA_NBR & "AnyCustomText"
                Return True

            Case Else
                ' AndAlso stops before Substring when the prefix is absent; otherwise the text
                ' after the prefix must pass AccGuidHelper.IsValidGuidAndNotNullGuid with the
                ' format code "B".
                Return (sFieldID.StartsWith(CsDef.CSCUST_NBR) _
                    AndAlso AccGuidHelper.IsValidGuidAndNotNullGuid(sFieldID.Substring(CsDef.CSCUST_NBR.Length), "B"))

        End Select

    End Function    ' IsSearchableFieldID

End Class   ' PBSearchFields
End Namespace
