' Shows the contacts read for import and, when one is picked, lists every non-blank field of it,
' as one step of a wizard with Back, Next and Cancel. SetupForm must be called first: it stores
' the contacts and field list, builds both list views' columns and adds one record row per
' contact, keyed by the contact's list position. Selecting a row turns that key back into an index
' into the stored contacts. DisplayContact then gathers labelled values into two parallel arrays
' through myAddField and writes them out as rows. The buttons only set two flags and hide the
' form, so the caller reads Canceled and BackPressed afterwards.
Imports DorvaZa.ContactImport

Namespace QUAVABEX
Public Class ImportPreviewForm

    ''' <summary>
    ''' Set only by the Next and Back buttons; with both false, as after Cancel or closing the
    ''' window, Canceled is true.
    ''' </summary>
    Private mbOKPressed As Boolean
    Private mbBackPressed As Boolean

    ''' <summary>
    ''' Supplies the display names for custom fields, matched by FieldID.
    ''' </summary>
    Private mImportFieldList As List(Of Import.ImportFieldListItem)

    Private mContacts As List(Of ImportContact)

    Public Property ErrorDescription As String

    ''' <summary>
    ''' Counts the used slots of msFieldNames and msFieldValues; the two arrays are grown together
    ''' and always have the same length.
    ''' </summary>
    Private miFieldCount As Integer = 0
    Private msFieldNames() As String = Nothing
    Private msFieldValues() As String = Nothing

    Public ReadOnly Property Canceled() As Boolean
        Get
            Canceled = Not (mbOKPressed Or mbBackPressed)
        End Get
    End Property

    Public ReadOnly Property BackPressed() As Boolean
        Get
            BackPressed = mbBackPressed
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 on success or -44 with ErrorDescription holding the exception text; the flags are
    ''' reset here so a form shown again starts out as canceled.
    ''' </summary>
    Public Function SetupForm(ByVal uParentForm As Form, ByVal uContacts As List(Of ImportContact), ByVal uImportFieldList As List(Of Import.ImportFieldListItem)) As Integer
        Try
            ErrorDescription = ""
            mbOKPressed = False
            mbBackPressed = False
            Icon = My.Resources.ico101
            mContacts = uContacts
            mImportFieldList = uImportFieldList
            ' Sorting stays off while rows are added and is switched back on only for the record
            ' list; its row keys stay the original list positions, so selection still maps to the
            ' right contact after a re-sort.
            rblvwFields.SortingEnabled = False
            rblvwFields.BeginUpdate()
            rblvwRecords.SortingEnabled = False
            rblvwRecords.BeginUpdate()
            RecordListViewColumnHeader()
            FieldListViewColumnHeader()

            Dim i As Integer = 0
            For Each oContact As ImportContact In mContacts
                ' The key i is the contact's index in mContacts, read back in
                ' rblvwRecords_SelectedIndexChanged.
                rblvwRecords.AddRow(i.ToString(), New String() {oContact.Name.First, oContact.Name.Last, oContact.Name.Company})
                i += 1
            Next
            lblTotal.Text = "Total to Import: " & mContacts.Count.ToString
            rblvwFields.EndUpdate()
            rblvwRecords.EndUpdate()
            rblvwRecords.SortingEnabled = True

            ' Only the success path resizes the form to the parent's height.
            If SetupForm = 0 Then
                Me.Height = uParentForm.Height
            End If

        Catch ex As Exception
            SetupForm = -44
            ErrorDescription = ex.ToString

        End Try
    End Function

    Private Sub RecordListViewColumnHeader()
        Dim sColumns(2) As String
        Dim iWidths(2) As Integer

        sColumns(0) = "First"
        sColumns(1) = "Last"
        sColumns(2) = "Company"
        ' Integer division splits the width in three, less one pixel each; for example, a width of
        ' 300 gives three columns of 99.
        iWidths(0) = (rblvwRecords.Width \ 3) - 1
        iWidths(1) = iWidths(0)
        iWidths(2) = iWidths(0)

        ' A nonzero result from SetColumns is thrown so that SetupForm's handler reports it as
        ' -44.
        If rblvwRecords.SetColumns(3, sColumns, iWidths, True) <> 0 Then
            Throw New Exception("Unable to load record header")
        End If
    End Sub

    Private Sub FieldListViewColumnHeader()
        Dim sColumns(1) As String
        Dim iWidths(1) As Integer

        sColumns(0) = "Field"
        sColumns(1) = "Value"
        iWidths(0) = (rblvwFields.Width \ 2) - 1
        iWidths(1) = iWidths(0)

        If rblvwFields.SetColumns(2, sColumns, iWidths, True) <> 0 Then
            Throw New Exception("Unable to load field header")
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the field list for one contact: resets the count, appends name parts, numbered
    ''' addresses, phones, emails and websites, matched custom fields, categories and notes, then
    ''' replaces all rows. Returns 0, or -943 with ErrorDescription on an exception.
    ''' </summary>
    Private Function DisplayContact(ByVal uContact As ImportContact) As Integer
        Try
            ' Only the count is reset; the arrays keep their old size and are overwritten from
            ' slot 0 upward.
            miFieldCount = 0

            With uContact.Name
                myAddField("Title", .Title)
                myAddField("First", .First)
                myAddField("Middle", .Middle)
                myAddField("Last", .Last)
                myAddField("Post", .Post)
                myAddField("Nickname", .Nickname)
                myAddField("Company", .Company)
            End With

            ' With ?. a Nothing collection yields Nothing, which the If treats as false, so
            ' missing and empty lists are both skipped.
            If uContact.Addresses?.Count > 0 Then
                ' Numbering restarts at 1 for each collection, so the second address gets labels
                ' such as "Address City #2".
                Dim lLoop As Integer = 1
                For Each oAddress As ImportAddress In uContact.Addresses
                    myAddField("Address Type #" & lLoop.ToString, oAddress.Type)
                    myAddField("Address Position #" & lLoop.ToString, oAddress.Position)
                    myAddField("Address Company #" & lLoop.ToString, oAddress.Company)
                    myAddField("Address Dept #" & lLoop.ToString, oAddress.Dept)
                    myAddField("Address Street 1 #" & lLoop.ToString, oAddress.StreetA)
                    myAddField("Address Street 2 #" & lLoop.ToString, oAddress.StreetB)
                    myAddField("Address City #" & lLoop.ToString, oAddress.City)
                    myAddField("Address State #" & lLoop.ToString, oAddress.State)
                    myAddField("Address Zip #" & lLoop.ToString, oAddress.Zip)
                    myAddField("Address Country #" & lLoop.ToString, oAddress.Country)
                    myAddField("Address County #" & lLoop.ToString, oAddress.County)
                    lLoop += 1
                Next
            End If

            If uContact.Phones?.Count > 0 Then
                Dim lLoop As Integer = 1
                For Each oPhone As ImportPhone In uContact.Phones
                    myAddField("Phone Type #" & lLoop.ToString, oPhone.Type)
                    myAddField("Phone Country #" & lLoop.ToString, oPhone.Country)
                    myAddField("Phone Area Code #" & lLoop.ToString, oPhone.AreaCode)
                    myAddField("Phone Number #" & lLoop.ToString, oPhone.Number)
                    myAddField("Phone Ext #" & lLoop.ToString, oPhone.Extension)
                    lLoop += 1
                Next
            End If

            If uContact.Emails?.Count > 0 Then
                Dim lLoop As Integer = 1
                For Each oEmail As ImportEmail In uContact.Emails
                    myAddField("Email Type #" & lLoop.ToString, oEmail.Type)
                    myAddField("Email #" & lLoop.ToString, oEmail.Address)
                    lLoop += 1
                Next
            End If

            If uContact.Webs?.Count > 0 Then
                Dim lLoop As Integer = 1
                For Each oWeb As ImportWeb In uContact.Webs
                    myAddField("Website Type #" & lLoop.ToString, oWeb.Type)
                    myAddField("Website #" & lLoop.ToString, oWeb.Address)
                    lLoop += 1
                Next
            End If

            If uContact.Customs?.Count > 0 Then
                For Each oCustom As ImportCustom In uContact.Customs
                    ' Custom values with no matching FieldID in mImportFieldList are skipped, and
                    ' the label shown comes from the matched list item.
                    Dim sField As String = Import.ImportFieldCreator.CreateCustomField(oCustom.CustomID)
                    Dim oImportField As Import.ImportFieldListItem = mImportFieldList.Find(Function(p) p.FieldID.Equals(sField))
                    If oImportField IsNot Nothing Then
                        myAddField(oImportField.FieldName, oCustom.RawValue)
                    End If
                Next
            End If

            If uContact.Cats?.Count > 0 Then
                For Each oCat As ImportCat In uContact.Cats
                    myAddField("Category", oCat.CatName)
                    ' Each category adds its own row and then one row per nested subcategory.
                    myAddSubCats(oCat.CatName, oCat.SubCats)
                Next
            End If

            myAddField("Public Notes", uContact.Notes)
            myAddField("Private Notes", uContact.MyNotes)

            With rblvwFields
                .ClearListItems()
                .SortingEnabled = False
                .BeginUpdate()
                ' Only the first miFieldCount slots are current, since the arrays may still be
                ' longer from a previous contact.
                For i As Integer = 0 To miFieldCount - 1
                    .AddRow(i.ToString(), New String() {msFieldNames(i), msFieldValues(i)})
                Next i
                .EndUpdate()
            End With

        Catch ex As Exception
            DisplayContact = -943
            ErrorDescription = ex.ToString
        End Try
    End Function

    ''' <summary>
    ''' Blank, whitespace-only or Nothing values are dropped, so the count reflects only shown
    ''' fields; ReDim Preserve grows each array to exactly miFieldCount + 1 slots.
    ''' </summary>
    Private Sub myAddField(ByVal sField As String, ByVal sValue As String)
        If Not String.IsNullOrWhiteSpace(sValue) Then
            ReDim Preserve msFieldNames(miFieldCount)
            ReDim Preserve msFieldValues(miFieldCount)
            msFieldNames(miFieldCount) = sField
            msFieldValues(miFieldCount) = sValue
            miFieldCount += 1
        End If
    End Sub

    ''' <summary>
    ''' Recurses depth first, building a backslash-separated path; for example, "Clients" with sub
    ''' "VIP" holding "Gold" adds "Clients\VIP" and then "Clients\VIP\Gold".
    ''' </summary>
    Private Sub myAddSubCats(ByVal catname As String, ByVal subcats As List(Of ImportCat))
        If subcats?.Count > 0 Then
            For Each oCat As ImportCat In subcats
                Dim sCat As String = catname & "\" & oCat.CatName
                myAddField("Category", sCat)
                myAddSubCats(sCat, oCat.SubCats)
            Next
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        mbBackPressed = False
        mbOKPressed = False
        ' Hide rather than Close leaves the form and its flags available to the caller.
        Me.Hide()
    End Sub

    Private Sub btnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click
        mbBackPressed = False
        mbOKPressed = True
        Me.Hide()
    End Sub

    Private Sub btnBack_Click(sender As System.Object, e As System.EventArgs) Handles btnBack.Click
        mbBackPressed = True
        mbOKPressed = False
        Me.Hide()
    End Sub

    Private Sub rblvwRecords_SelectedIndexChanged(sender As Object, e As EventArgs) Handles rblvwRecords.SelectedIndexChanged
        ' Any error here, such as a key that does not convert to an integer, is ignored and the
        ' field list is left as it was.
        On Error Resume Next
        Dim lSelectedIndex As Integer = rblvwRecords.SelectedIndex
        If lSelectedIndex >= 0 And lSelectedIndex < rblvwRecords.Items.Count Then
            ' The selected row's key, not its visible position, is used, because sorting can
            ' reorder the rows.
            lSelectedIndex = CInt(rblvwRecords.SelectedKey)
            If lSelectedIndex >= 0 And lSelectedIndex < mContacts.Count Then
                DisplayContact(mContacts(lSelectedIndex))
            End If
        End If
    End Sub
End Class
End Namespace
