' Lists the account's custom fields in rbGrid1 and lets the user create and edit them through the
' API client. SetupForm fetches the list into mFields with GetFields and fills the grid with
' LoadFieldListView, which rebuilds the columns, adds one row per field through ColumnValues and
' chooses a row to select. After a successful create or a saved edit, the list is fetched again,
' the grid is reloaded with that field selected, and bChanges is set. Functions return 0 on
' success or a negative code on failure, with the text left in ErrorDescription.
Imports DorvaZa
Imports OaApiClient

Namespace QUAVABEX
Public Class CustomFieldsForm
    ''' <summary>
    ''' Shared by every method. SetupForm, CreateNew and EditField clear it at their start, and
    ''' EditField shows it in a message box when it is not blank.
    ''' </summary>
    Public ErrorDescription As String
    ''' <summary>
    ''' Must match the number of headers and widths in SetColumns and the slots that ColumnValues
    ''' fills.
    ''' </summary>
    Private Const mcColumnCount As Integer = 6
    ''' <summary>
    ''' Set to True after a field is created or an edit is saved. Only SetupForm resets it.
    ''' </summary>
    Public bChanges As Boolean
    ''' <summary>
    ''' Holds the last fetched field list. LoadFieldListView and IsFieldInList read it, and it is
    ''' replaced after each change.
    ''' </summary>
    Private mFields As DorvaZa.FieldList.CustomEditListResult

    ''' <summary>
    ''' Returns the LoadFieldListView code, or -101 if GetFields throws.
    ''' </summary>
    Public Function SetupForm() As Integer
        Try

            ErrorDescription = ""
            bChanges = False
            Me.Icon = My.Resources.ico101

            mFields = GetFields()

            Return LoadFieldListView()

        Catch ex As Exception

            SetupForm = -101

            ErrorDescription = ex.ToString

        End Try
    End Function

    ''' <summary>
    ''' Throws on an API failure instead of returning a code, so every caller wraps it in a Try.
    ''' </summary>
    Private Function GetFields() As DorvaZa.FieldList.CustomEditListResult
        Dim request As New DorvaZa.FieldList.CustomEditListRequest

        With request
            .aid = ApiCredentials.gApiAid
            .sid = ApiCredentials.gApiSid
            .tzid = TimeZoneInfo.Local.Id
        End With

        Dim cApiAction As New OaApiClient.FieldList.CustomEditList(ApiHttpClient.gApiHttpClient)

        If cApiAction.DoAction(request) <> 0 Then
            Throw New Exception(cApiAction.HttpError.Message)
        End If

        Return cApiAction.ResultObject
    End Function

    ''' <summary>
    ''' When sSelectFieldID names a row that is shown, that row is selected. Otherwise the shown
    ''' field whose name sorts first is selected.
    ''' </summary>
    Private Function LoadFieldListView(Optional ByVal sSelectFieldID As String = "") As Integer
        Try

            Dim bShowInactive As Boolean = Me.chkShowInactive.Checked
            Dim sFirstFieldID As String = ""
            Dim sFirstFieldName As String = ""

            Dim bSelected As Boolean
            Dim bHaveInactives As Boolean

            LoadFieldListView = SetColumns()

            If LoadFieldListView = 0 Then

                ' If mFields or Fields is Nothing, the null-conditional gives Nothing. If treats
                ' that as false, so no rows are added.
                If mFields?.Fields?.Count > 0 Then

                    rbGrid1.BeginUpdate()

                    For Each field In mFields.Fields

                        With field

                            Dim bInclude As Boolean = True

                            ' Inactive fields set bHaveInactives even while they are hidden, which
                            ' keeps the checkbox visible so they can be shown again.
                            If .IsInactive Then
                                bHaveInactives = True
                                bInclude = bShowInactive
                            End If

                            If bInclude Then

                                Dim sName = .FieldName
                                Dim sID = .FieldID

                                ' Tracks the name that sorts first, ignoring case. For names
                                ' "beta" then "Alpha", StrComp("beta","Alpha") is greater than 0,
                                ' so Alpha is chosen. On a tie, the earlier field is kept.
                                If sFirstFieldID.Length = 0 Then
                                    sFirstFieldID = sID
                                    sFirstFieldName = sName

                                ElseIf StrComp(sFirstFieldName, sName, CompareMethod.Text) > 0 Then
                                    sFirstFieldID = sID
                                    sFirstFieldName = sName
                                End If

                                ' bSelected is set only when the requested ID is among the
                                ' included rows. A hidden inactive field does not count.
                                If sSelectFieldID.Length > 0 Then
                                    If sID = sSelectFieldID Then
                                        bSelected = True
                                    End If
                                End If

                                Dim sColumns As String() = Nothing
                                ColumnValues(field, sColumns)

                                LoadFieldListView = rbGrid1.AddRow(sID, sColumns)

                                ' Stops at the first AddRow failure. EndUpdate still runs after
                                ' the loop.
                                If LoadFieldListView <> 0 Then Exit For

                            End If

                        End With
                    Next

                    rbGrid1.EndUpdate()

                End If

            End If

            If LoadFieldListView = 0 Then

                ' Falls back to the first field by name when no ID was given or the requested one
                ' is not shown.
                If sSelectFieldID.Length = 0 OrElse bSelected = False Then
                    sSelectFieldID = sFirstFieldID
                End If

                If sSelectFieldID.Length > 0 Then
                    rbGrid1.SelectRow(sSelectFieldID)
                End If

                chkShowInactive.Visible = bHaveInactives

            End If


        Catch ex As Exception
            LoadFieldListView = -101
            ErrorDescription = ex.ToString
        End Try
    End Function


    Private Sub chkShowInactive_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowInactive.CheckStateChanged
        On Error Resume Next

        ' Skips the reload while the form is not yet shown, for example when the check state
        ' changes during setup.
        If Me.Visible Then
            LoadFieldListView()
            Me.rbGrid1.Focus()
        End If

    End Sub

    Private Sub cmdCreateNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreateNew.Click
        On Error Resume Next

        If CreateNew() <> 0 Then
            MAIN1.oaMsgBox(Me, "The field could not be created." & Environment.NewLine & Environment.NewLine & ErrorDescription, "")
        End If

        Me.rbGrid1.Focus()

    End Sub

    ''' <summary>
    ''' Returns 0 when the field was created and loaded, -101 on an API failure or permission
    ''' denial, and -112 on an exception.
    ''' </summary>
    Private Function CreateNew() As Integer
        Try
            ErrorDescription = ""

            Dim sFieldName As String = Nothing
            Dim oFieldType As DorvaZa.Constants.Custom.FieldType_Enum

            Using cForm As New NewCustomFieldForm

                cForm.SetupForm()
                cForm.ShowDialog(Me)

                sFieldName = cForm.FieldName
                oFieldType = cForm.FieldType

            End Using

            ' A blank name means the dialog was dismissed. The function returns its default of 0,
            ' so no message appears.
            If String.IsNullOrWhiteSpace(sFieldName) Then
                Exit Function
            End If

            'add 
            Dim request As New DorvaZa.Fields.CustomNewSaveRequest With
            {
                .aid = ApiCredentials.gApiAid,
                .sid = ApiCredentials.gApiSid,
                .tzid = TimeZoneInfo.Local.Id,
                .FieldName = sFieldName,
                .FieldType = oFieldType
            }

            Dim sFieldID As String = Nothing

            Dim cApiAction As New OaApiClient.Fields.CustomNewSave(ApiHttpClient.gApiHttpClient)

            If cApiAction.DoAction(request) <> 0 Then
                CreateNew = -101
                ErrorDescription = cApiAction.HttpError.Message
            Else

                Dim newFieldResult = cApiAction.ResultObject

                ' The API call can succeed and still report no permission. This is treated as a
                ' failure and the list is not refreshed.
                If newFieldResult.PermissionDenied Then
                    CreateNew = -101
                    ErrorDescription = "You do not have permission to create a new custom field."
                Else
                    sFieldID = newFieldResult.FieldID
                    bChanges = True

                End If

            End If

            ' The list is fetched again so that the new field exists in mFields. Without this,
            ' IsFieldInList in EditField would reject the new ID.
            If CreateNew = 0 Then

                'refresh the fields
                mFields = GetFields()

                CreateNew = LoadFieldListView(sFieldID)
            End If

            If CreateNew = 0 Then
                ' Opens the new field in the editor right away. EditField shows its own errors,
                ' and its return value does not change CreateNew's.
                EditField(sFieldID)
            End If

        Catch ex As Exception
            ErrorDescription = "Unable to Create New Field" & Environment.NewLine & Environment.NewLine & ex.ToString
            Return -112
        End Try
    End Function

    Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click
        On Error Resume Next

        ' Hides rather than closes, so a caller holding this form can still read bChanges
        ' afterward.
        Me.Hide()

    End Sub

    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        On Error Resume Next

        ' SelectedKey is the field ID that was passed to AddRow as the row key.
        Dim sFieldID As String = Me.rbGrid1.SelectedKey

        EditField(sFieldID)

        Me.rbGrid1.Focus()

    End Sub

    Private Function EditField(sFieldID As String) As Integer
        Try
            ErrorDescription = ""

            ' Rejects an empty or stale ID. In that case a message is shown, but EditField still
            ' returns 0.
            If IsFieldInList(sFieldID) Then

                Using cGetDetails As New EditCustomFieldForm

                    EditField = cGetDetails.SetupForm(sFieldID)

                    If EditField = 0 Then

                        cGetDetails.ShowDialog(Me)

                        ' The list is refetched and reloaded only when the editor reports a save,
                        ' so cancelling leaves the grid untouched.
                        If cGetDetails.Saved Then

                            bChanges = True

                            'refresh the properties
                            mFields = GetFields()

                            EditField = LoadFieldListView(sFieldID)
                        End If

                    Else
                        ErrorDescription = cGetDetails.ErrorDescription
                    End If

                End Using

            Else
                ErrorDescription = "Please select a field from the list."
            End If

        Catch ex As Exception
            EditField = -103
            ErrorDescription = "Error editing the field." & Environment.NewLine & Environment.NewLine & ex.ToString
        End Try

        ' Any failure shows one message box here, including a message passed up from
        ' EditCustomFieldForm or LoadFieldListView.
        If Not String.IsNullOrWhiteSpace(ErrorDescription) Then
            MAIN1.oaMsgBox(Me, ErrorDescription, "")
        End If

    End Function

    Private Sub FieldsForm_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        On Error Resume Next
        Me.rbGrid1.MaximizeColumn(-1)

    End Sub

    Private Function ColumnValues(ByVal [field] As DorvaZa.FieldList.CustomEditItem, ByRef sColumns As String()) As Integer
        Try

            ' ReDim gives a new six-slot array on every call, in the same order as the headers in
            ' SetColumns.
            ReDim sColumns(mcColumnCount - 1)

            With [field]

                sColumns(0) = .FieldName
                sColumns(1) = IIf(.IsInactive, "N", "Y").ToString
                sColumns(2) = .FieldType

                ' Private is checked first, so it wins if both flags are set. A field with neither
                ' flag shows Full.
                If .IsAccessLevel_PrivateOnly Then
                    sColumns(3) = "Private"
                ElseIf .IsAccessLevel_PublicReadOnly Then
                    sColumns(3) = "Partial"
                Else
                    sColumns(3) = "Full"
                End If

                ' The UTC dates are converted to local time and shown in 24-hour form, so text
                ' sorting matches time order.
                sColumns(4) = .EditUTCDate.ToLocalTime.ToString("yyyy-MM-dd HH:mm:ss")
                sColumns(5) = .CreateUTCDate.ToLocalTime.ToString("yyyy-MM-dd HH:mm:ss")

            End With

        Catch ex As Exception
            ErrorDescription = ex.ToString
            Return -103
        End Try
    End Function

    Private Function SetColumns() As Integer
        On Error Resume Next

        ' Each header index lines up with its width index. The widths add up to 625.
        Dim sColumns(mcColumnCount - 1) As String
        Dim lWidths(mcColumnCount - 1) As Integer

        sColumns(0) = "Field Name"
        sColumns(1) = "Active"
        sColumns(2) = "Type"
        sColumns(3) = "Access"
        sColumns(4) = "Edit Date"
        sColumns(5) = "Create Date"

        lWidths(0) = 175
        lWidths(1) = 50
        lWidths(2) = 60
        lWidths(3) = 60
        lWidths(4) = 140
        lWidths(5) = 140

        SetColumns = rbGrid1.SetColumns(mcColumnCount, sColumns, lWidths, True)

    End Function

    ''' <summary>
    ''' Falls through to the Boolean default of False when the list is missing, empty or has no
    ''' match.
    ''' </summary>
    Private Function IsFieldInList(ByVal sFieldID As String) As Boolean

        If mFields?.Fields?.Count > 0 Then

            For Each field In mFields.Fields
                If field.FieldID = sFieldID Then Return True
            Next
        End If
    End Function

End Class
End Namespace
