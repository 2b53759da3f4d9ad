' Shows a contact's data sheet fields in three tabbed rbDataSheet controls, twelve fields each,
' and writes the edits back through the data sheet API. SetupForm stores the GetListResult, builds
' the title and calls SetAllValues to fill the controls. On Save, GetAllValues copies the control
' values back into mSheetDatas. Each item is then added, updated or deleted by its own API call.
' The caller reads bSave after the form hides. SetupForm must run before Save, because
' GetAllValues does nothing until mbLoaded is set.
Option Strict Off
Option Explicit On

Namespace QUAVABEX
Partial Public Class frmDataSheetEditApi
	Inherits System.Windows.Forms.Form
	'08/02/06
	
	Public bSave As Boolean
    ''' <summary>
    ''' Set only when SetAllValues completes without error, so a failed load never writes control
    ''' values back into the sheet data.
    ''' </summary>
    Dim mbLoaded As Boolean
    ''' <summary>
    ''' Set by GetAllValues when any slot reports a field; the save loop runs only when it is True.
    ''' </summary>
    Dim mbChanges As Boolean

    ''' <summary>
    ''' Holds the sheet data; GetAllValues edits its items and appends new ones, and cmdSave_Click
    ''' sends them.
    ''' </summary>
    Dim mSheetDatas As DorvaZa.DataSheet.GetListResult

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        ' Cancel leaves bSave False so the caller discards the edits.
        bSave = False
        Me.Hide()
    End Sub
	
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error Resume Next
        ' Reset first so that any path that skips the save loop reports no save.
        bSave = False
        Call GetAllValues()
        If (mbChanges = True) Then
            ' If DataSheets is Nothing, the null-conditional comparison yields Nothing and the If
            ' is not taken, so nothing is sent.
            If (mSheetDatas?.DataSheets?.Count > 0) Then
                Dim isOK As Boolean = True
                For Each item As DorvaZa.DataSheet.DataSheetItem In mSheetDatas.DataSheets
                    ' Cleared for each item because On Error Resume Next would otherwise carry an
                    ' earlier item's error into the check below.
                    Err.Clear()
                    ' A non-null GUID RecordID marks an item already stored: a blank value deletes
                    ' it, anything else updates it. Items without one are added only when
                    ' non-blank, and blank ones are skipped.
                    If (AccGuidHelper.IsValidGuidAndNotNullGuid(item.RecordID, "B")) Then
                        If String.IsNullOrWhiteSpace(item.DataValue) Then
                            isOK = DeleteItem(item)
                        Else
                            isOK = UpdateItem(item)
                        End If
                    Else
                        If Not String.IsNullOrWhiteSpace(item.DataValue) Then
                            isOK = AddItem(item)
                        End If
                    End If
                    If (Err.Number <> 0) Then isOK = False
                    ' Stops at the first failure; calls already made for earlier items stay
                    ' applied.
                    If (isOK = False) Then Exit For
                Next
                bSave = isOK
                If (isOK = False) Then Call MAIN1.oaMsgBox(Me, "Unable to save your changes.", "")
            End If
        End If
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Sends the session ids and the local time zone id; any nonzero ErrorResult counts as failure.
    ''' AddItem and UpdateItem follow the same pattern.
    ''' </summary>
    Private Function DeleteItem(itm As DorvaZa.DataSheet.DataSheetItem) As Boolean
        Dim aReq As New DorvaZa.DataSheet.DeleteRequest
        aReq.aid = ApiCredentials.gApiAid
        aReq.sid = ApiCredentials.gApiSid
        aReq.tzid = TimeZoneInfo.Local.Id
        aReq.RecordID = itm.RecordID
        Dim api As New OaApiClient.DataSheet.Delete(ApiHttpClient.gApiHttpClient)
        Dim ipRes As DorvaZa.ErrorResult = api.DoAction(aReq)
        If (ipRes <> 0) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sends entry, field and user ids with the value, since no RecordID exists yet.
    ''' </summary>
    Private Function AddItem(itm As DorvaZa.DataSheet.DataSheetItem) As Boolean
        Dim aReq As New DorvaZa.DataSheet.AddRequest
        aReq.aid = ApiCredentials.gApiAid
        aReq.sid = ApiCredentials.gApiSid
        aReq.tzid = TimeZoneInfo.Local.Id
        aReq.EntryID = itm.EntryID
        aReq.FieldID = itm.FieldID
        aReq.UserID = itm.UserID
        aReq.DataValue = itm.DataValue
        Dim api As New OaApiClient.DataSheet.Add(ApiHttpClient.gApiHttpClient)
        Dim ipRes As DorvaZa.ErrorResult = api.DoAction(aReq)
        If (ipRes <> 0) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Only the RecordID and new value are needed to change an existing item.
    ''' </summary>
    Private Function UpdateItem(itm As DorvaZa.DataSheet.DataSheetItem) As Boolean
        Dim aReq As New DorvaZa.DataSheet.UpdateRequest
        aReq.aid = ApiCredentials.gApiAid
        aReq.sid = ApiCredentials.gApiSid
        aReq.tzid = TimeZoneInfo.Local.Id
        aReq.RecordID = itm.RecordID
        aReq.DataValue = itm.DataValue
        Dim api As New OaApiClient.DataSheet.Update(ApiHttpClient.gApiHttpClient)
        Dim ipRes As DorvaZa.ErrorResult = api.DoAction(aReq)
        If (ipRes <> 0) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns the SetAllValues result, or -45 if an error occurs here. A name of 40 characters is
    ''' cut to its first 30.
    ''' </summary>
    Public Function SetupForm(ByVal sName As String, sOwnerName As String, ByVal uSheetDatas As DorvaZa.DataSheet.GetListResult) As Integer
        On Error GoTo L1
        Me.Icon = My.Resources.ico101
        bSave = False
        mbLoaded = False
        mbChanges = False
        mSheetDatas = uSheetDatas
        If (String.IsNullOrWhiteSpace(sName) = True) Then
            sName = "the Contact"
        ElseIf (sName.Length > 30) Then
            sName = sName.Substring(0, 30)
        End If
        ' When the sheet belongs to the signed-in user, the title reads "My Data Sheet for ...".
        If (mSheetDatas.UserID = ApiCredentials.gApiUid) Then
            sOwnerName = "My"
        ElseIf (sOwnerName.Length > 30) Then
            sOwnerName = sOwnerName.Substring(0, 30)
        End If
        lblTitle.Text = sOwnerName & " Data Sheet for " & sName
        SetupForm = SetAllValues()
L0:
        On Error Resume Next
        Exit Function
L1:
        SetupForm = -45
        ' Resume clears the error before exiting through L0.
        Resume L0
    End Function

    ''' <summary>
    ''' n is the first field index for each control (0, 12, 24). The field at position i goes to
    ''' slot i-n when n &lt;= i &lt;= n+11. For example, field 14 lands in RbDataSheet2 slot 2.
    ''' Fields past index 35 are not shown.
    ''' </summary>
    Private Function SetAllValues() As Integer
        On Error GoTo L1
        Dim rs As rbDataSheet
        Dim n As Integer
        Dim i As Integer
        Dim sUserID As String
        For n = 0 To 24 Step 12
            Select Case n
                Case 0 : rs = RbDataSheet1
                Case 12 : rs = RbDataSheet2
                Case 24 : rs = RbDataSheet3
            End Select
            With rs
                Dim j As Integer = (n + 11)
                sUserID = mSheetDatas.UserID
                i = 0
                For Each uUDF As DorvaZa.DataSheet.FieldName In mSheetDatas.FieldNames
                    Dim sFieldID As String = uUDF.FieldID
                    Dim sFieldName As String = uUDF.Name
                    If (n <= i And i <= j) Then
                        Dim k As Integer = (i - n)
                        ' A field with no stored item is shown with an empty value.
                        Dim match As DorvaZa.DataSheet.DataSheetItem = ApiDataSheet.ItemFromFieldID(mSheetDatas.DataSheets, sFieldID)
                        Dim sData As String
                        If (match IsNot Nothing) Then
                            sData = match.DataValue
                        Else
                            sData = ""
                        End If
                        .SetTop12(k, sFieldID, sFieldName, sData)
                    End If
                    i = (i + 1)
                Next
            End With
        Next n
        mbLoaded = True
L2:
        On Error Resume Next
        Exit Function
L1:
        ' Returns 0 when no error occurs; -46 signals a load failure and leaves mbLoaded False.
        SetAllValues = -46
        Resume L2
    End Function

    Private Function GetAllValues() As Integer
        On Error GoTo L1
        Dim bUDFList As Boolean
        Dim rs As rbDataSheet
        Dim i As Integer
        Dim n As Integer
        Dim sFieldID As String
        Dim sFieldName As String
        Dim sData As String
        Dim sUserID As String
        ' Returns 0 before a successful load, so the save loop sees mbChanges False.
        If (mbLoaded = False) Then Return 0
        sUserID = mSheetDatas.UserID
        For n = 0 To 2
            Select Case n
                Case 0 : rs = RbDataSheet1
                Case 1 : rs = RbDataSheet2
                Case 2 : rs = RbDataSheet3
            End Select
            With rs
                For i = 0 To 11
                    sFieldID = ""
                    sFieldName = ""
                    sData = ""
                    ' Fills the field id, name, value and flag by reference for slot i of the
                    ' current control.
                    Call .GetTop12(i, sFieldID, sFieldName, sData, bUDFList)
                    If (bUDFList = True) Then
                        If (sFieldID.Length > 0) Then
                            ' Set for every slot with a field id, even if the value is unchanged.
                            mbChanges = True
                            Dim match As DorvaZa.DataSheet.DataSheetItem = ApiDataSheet.ItemFromFieldID(mSheetDatas.DataSheets, sFieldID)
                            If (match IsNot Nothing) Then
                                match.DataValue = sData
                            Else
                                ' A new item has no RecordID, so the save loop adds it if the
                                ' value is non-blank.
                                Dim uDsi As New DorvaZa.DataSheet.DataSheetItem
                                uDsi.UserID = sUserID
                                uDsi.FieldID = sFieldID
                                uDsi.DataValue = sData
                                uDsi.EntryID = mSheetDatas.EntryID
                                ' The list is created here when the sheet had no stored items.
                                If (mSheetDatas.DataSheets Is Nothing) Then mSheetDatas.DataSheets = New List(Of DorvaZa.DataSheet.DataSheetItem)
                                mSheetDatas.DataSheets.Add(uDsi)
                            End If
                        End If
                    End If
                Next
            End With
        Next n
L0:
        On Error Resume Next
        Exit Function
L1:
        ' -47 signals a read failure; values copied before the error remain in mSheetDatas.
        GetAllValues = -47
        Resume L0
    End Function

    ''' <summary>
    ''' Focuses the control on the selected tab; other indexes are ignored.
    ''' </summary>
    Private Sub SetFocus()
        On Error Resume Next
        Select Case TabControl1.SelectedIndex
            Case 0 : RbDataSheet1.Focus()
            Case 1 : RbDataSheet2.Focus()
            Case 2 : RbDataSheet3.Focus()
        End Select
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        SetFocus()
    End Sub

    Private Sub frmDataSheetEditApi_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        SetFocus()
    End Sub
End Class
End Namespace
