' Lists field panels from the API in a grid and lets the user create or edit them. SetupForm must
' run first: LoadPanels fills the mPanels cache, then LoadPanelListView rebuilds the grid from
' that cache, and the same reload-then-redraw pair runs after each create or saved edit. Methods
' report status as Integer codes, 0 meaning success, with a message left in ErrorDescription.
' bChanges is reset on setup and set to True once a panel is created or an edit is saved.
' SetColumns and ColumnValues must agree on the column order fixed by mcColumnCount.
Imports System
Imports System.Drawing
Imports System.EventArgs
Imports System.Object
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic

Imports OaApiClient.FieldPanel
Imports DorvaZa.FieldPanel

Namespace QUAVABEX
Public Class PanelsFormApi
    Public Property ErrorDescription As String
    ''' <summary>
    ''' Column count shared by SetColumns (headers and widths) and ColumnValues (row cells), so the
    ''' two arrays line up index by index.
    ''' </summary>
    Private Const mcColumnCount As Integer = 4
    ''' <summary>
    ''' Cache of the last panel list. LoadPanels replaces it, and it is never Nothing after a
    ''' successful load. EditPanel checks it to confirm the panel ID.
    ''' </summary>
    Private mPanels As List(Of PanelListItem)

    Public bChanges As Boolean

    ''' <summary>
    ''' Resets the error text and change flag, then loads data and fills the grid. The grid step
    ''' runs only if loading returned 0, so a failed load leaves the grid untouched and returns the
    ''' load code.
    ''' </summary>
    Public Function SetupForm() As Integer
        Try
            ErrorDescription = ""
            bChanges = False

            Me.Icon = My.Resources.ico101

            SetupForm = LoadPanels()
            If SetupForm = 0 Then
                '   Success
                SetupForm = LoadPanelListView()
            End If

        Catch ex As Exception
            SetupForm = -101
            ErrorDescription = ex.ToString
        End Try
    End Function

    Private Function LoadPanels() As Integer
        Dim uResult As GetListResult
        ' ErrorDescription is passed into the call. A Nothing result returns -101 without setting
        ' any message here.
        uResult = ApiFieldPanel.GetPanelList(ErrorDescription)
        If uResult Is Nothing Then
            ' => Error Occurred
            Return -101
        End If
        If uResult.PermissionDenied Then
            ErrorDescription = "Permission denied"
            Return -102
        End If

        mPanels = uResult.Panels
        ' An empty panel list from the API becomes an empty list, so the For Each in
        ' LoadPanelListView never sees Nothing.
        If mPanels Is Nothing Then
            mPanels = New List(Of PanelListItem)
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Rebuilds the grid from mPanels and selects a row. It selects sSelectPanelID if that panel is
    ''' among the rows shown, otherwise the shown panel whose name sorts first.
    ''' </summary>
    Private Function LoadPanelListView(Optional ByVal sSelectPanelID As String = "") As Integer
        Try

            Dim bShowInactive As Boolean = chkShowInactive.Checked
            Dim bShowInactiveControls As Boolean = False
            Dim bFoundSelect As Boolean = False

            Dim sFirst As String = ""
            Dim sOverridePanelID As String = ""

            LoadPanelListView = SetColumns()
            If LoadPanelListView = 0 Then

                rbGrid1.BeginUpdate()
                Try

                For Each uPanel As PanelListItem In mPanels
                    Dim sPanelID As String

                    Dim bShow As Boolean = True
                    ' Every inactive panel makes the checkbox visible, whether or not the panel is
                    ' shown, so the checkbox appears only when there is something to toggle.
                    If uPanel.IsInactive Then
                        'обязательно хотя бы один невидимый

                        bShowInactiveControls = True
                        bShow = False

                        If bShowInactive Then
                            bShow = True
                        End If
                    End If

                    If bShow Then

                        sPanelID = uPanel.PanelID
                        Dim sPanelName = uPanel.PanelName
                        ' Tracks the case-insensitive alphabetical minimum among shown names. For
                        ' names "beta" then "Alpha", "beta" is taken first;
                        ' StrComp("beta","Alpha",Text) is positive, so "Alpha" replaces it.
                        If sOverridePanelID.Length = 0 Then
                            sOverridePanelID = sPanelID
                            sFirst = sPanelName
                        ElseIf StrComp(sFirst, sPanelName, CompareMethod.Text) > 0 Then
                            sOverridePanelID = sPanelID
                            sFirst = sPanelName
                        End If

                        ' The requested ID counts as found only if its row is shown, so a hidden
                        ' inactive panel is not selected.
                        If sSelectPanelID.Length > 0 Then
                            If sPanelID = sSelectPanelID Then
                                bFoundSelect = True
                            End If
                        End If

                        Dim sColumn() As String = Nothing
                        ColumnValues(uPanel, sColumn)

                        ' The panel ID becomes the row key, which SelectRow and SelectedKey use
                        ' later. A nonzero result stops adding rows, and Finally still calls
                        ' EndUpdate.
                        LoadPanelListView = rbGrid1.AddRow(sPanelID, sColumn)
                        If LoadPanelListView <> 0 Then Exit For
                    End If
                Next

                Finally
                rbGrid1.EndUpdate()
                End Try

            End If

            If LoadPanelListView = 0 Then

                ' With no rows shown, sOverridePanelID stays empty and nothing is selected.
                If sSelectPanelID.Length = 0 OrElse Not bFoundSelect Then
                    sSelectPanelID = sOverridePanelID
                End If

                If sSelectPanelID.Length > 0 Then
                    rbGrid1.SelectRow(sSelectPanelID)
                End If

                chkShowInactive.Visible = bShowInactiveControls

            End If

        Catch ex As Exception
            LoadPanelListView = -101
            ErrorDescription = ex.ToString
        End Try
    End Function

    Private Sub chkShowInactive_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkShowInactive.CheckStateChanged
        On Error Resume Next

        ' Reloads only while the form is shown, so a change to the checkbox state before the form
        ' is displayed does not rebuild the grid.
        If Me.Visible Then
            LoadPanelListView()
            rbGrid1.Focus()
        End If
    End Sub
    Private Sub cmdCreateNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCreateNew.Click
        On Error Resume Next

        ' On Error Resume Next lets Focus run even if the message box fails.
        If CreateNew() <> 0 Then
            oaMsgBox(Me, "The panel could not be created." & Environment.NewLine & Environment.NewLine & ErrorDescription, "")
        End If

        rbGrid1.Focus()

    End Sub

    ''' <summary>
    ''' Asks for a name, sends an Add request, reloads the list with the new panel selected, then
    ''' opens the editor on it. Returns -101 for an HTTP failure or an unsaved panel, -102 for
    ''' permission denied, and -112 for an exception.
    ''' </summary>
    Private Function CreateNew() As Integer
        Try

            Dim sNewName As String
            Dim sNewPanelID As String

            ErrorDescription = ""
            sNewName = Nothing

            Using frm As New NewPanelForm
                frm.SetupForm()
                frm.ShowDialog(Me)
                sNewName = frm.PanelName
            End Using

            If String.IsNullOrWhiteSpace(sNewName) Then Return 0 'просто отмена в диалоге

            sNewPanelID = Nothing

            Dim uAdd As New AddRequest
            With uAdd
                .aid = gApiAid
                .sid = gApiSid
                ' The request carries the session IDs and the machine's local time zone ID.
                .tzid = TimeZoneInfo.Local.Id

                .Name = sNewName
            End With

            Dim cls As New Add(gApiHttpClient)
            ' A nonzero DoAction result is treated as a transport failure, and its message comes
            ' from HttpError. The result object is read only after this check passes.
            If cls.DoAction(uAdd) <> 0 Then
                ErrorDescription = cls.HttpError.Message
                Return -101
            End If

            With cls.ResultObject
                If .PermissionDenied Then
                    ErrorDescription = "Permission denied"
                    Return -102
                End If

                If Not .IsSaved Then
                    ErrorDescription = "The panel was not saved."
                    Return -101

                Else
                    sNewPanelID = .PanelID
                    bChanges = True
                End If

            End With

            CreateNew = LoadPanels()
            If CreateNew = 0 Then
                CreateNew = LoadPanelListView(sNewPanelID)
            End If

            If CreateNew = 0 Then
                ' The editor shows its own message box, so errors from it are not reported again
                ' by cmdCreateNew_Click.
                EditPanel(sNewPanelID)
            End If

        Catch ex As Exception
            ErrorDescription = "Unable to Create New Panel" & Environment.NewLine & Environment.NewLine & ex.ToString
            CreateNew = -112
        End Try
    End Function

    Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click
        On Error Resume Next

        ' Hides rather than closes, so the instance and its bChanges flag stay available.
        Hide()
    End Sub

    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        On Error Resume Next

        Dim sPanelID As String = rbGrid1.SelectedKey()
        EditPanel(sPanelID)

        rbGrid1.Focus()
    End Sub
    ''' <summary>
    ''' Opens the edit dialog only for an ID present in mPanels; an empty or unknown selection gets
    ''' a prompt instead. After a save, it reloads and keeps the same panel selected. Any error text
    ''' set along the way, including from the Catch, is shown at the end.
    ''' </summary>
    Private Function EditPanel(ByVal sPanelID As String) As Integer
        Try

            ErrorDescription = ""

            If ApiFieldPanel.ItemFromPanelID(mPanels, sPanelID) IsNot Nothing Then

                Using frm As New EditPanelFormApi
                    ' frm.EditPanel prepares the dialog and returns nonzero on failure. The dialog
                    ' is shown only when it returns 0.
                    EditPanel = frm.EditPanel(sPanelID)
                    If EditPanel = 0 Then

                        frm.ShowDialog(Me)

                        If frm.Saved Then
                            bChanges = True
                            EditPanel = LoadPanels()
                            If EditPanel = 0 Then
                                EditPanel = LoadPanelListView(sPanelID)
                            End If
                        End If

                    Else
                        ErrorDescription = frm.ErrorDescription
                    End If
                End Using

            Else
                ErrorDescription = "Please select a panel from the list."

            End If

        Catch ex As Exception
            EditPanel = -103
            ErrorDescription = "Error editing the panel." & Environment.NewLine & Environment.NewLine & ex.ToString
        End Try


        If Not String.IsNullOrWhiteSpace(ErrorDescription) Then
            oaMsgBox(Me, ErrorDescription, "")
        End If

    End Function
    Private Sub PanelsForm_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        ' Refits the grid columns on every resize.
        rbGrid1.MaximizeColumn(-1)
    End Sub

    Private Function ColumnValues(ByVal uPanel As PanelListItem, ByRef sColumns() As String) As Integer
        Try
            ' Always sizes the array to mcColumnCount, so every row has one cell per header.
            ReDim sColumns(mcColumnCount - 1)
            With uPanel
                Dim sActive As String
                If .IsInactive Then
                    sActive = "N"
                Else
                    sActive = "Y"
                End If

                sColumns(0) = .PanelName
                sColumns(1) = sActive
                ' Fixed-width, zero-padded local time text, so string order matches chronological
                ' order.
                sColumns(2) = .EditUtcDate.ToLocalTime.ToString("yyyy-MM-dd HH:mm:ss")
                sColumns(3) = .CreateUtcDate.ToLocalTime.ToString("yyyy-MM-dd HH:mm:ss")
            End With

        Catch ex As Exception
            ErrorDescription = ex.ToString
            ColumnValues = -103
        End Try
    End Function

    Private Function SetColumns() As Integer
        Dim sColumns() As String = New String(mcColumnCount - 1) {}
        Dim iColumnWidth(mcColumnCount - 1) As Integer

        sColumns(0) = "Panel Name"
        sColumns(1) = "Active"
        sColumns(2) = "Edit Date"
        sColumns(3) = "Create Date"

        iColumnWidth(0) = 165
        iColumnWidth(1) = 40
        iColumnWidth(2) = 95
        iColumnWidth(3) = 95

        ' Headers and widths are index-aligned with ColumnValues: name, active flag, edit date,
        ' create date.
        SetColumns = rbGrid1.SetColumns(mcColumnCount, sColumns, iColumnWidth, True)
    End Function

End Class
End Namespace
