Imports DorvaZa

Namespace QUAVABEX
''' <summary>
''' Edits the marketing website folders one contact is in: each website's folders of
''' Constants.EmWebsiteContactLink.FolderType_Enum, named as on the Marketing tab. The caller sets Websites, WebsiteLinks,
''' DefaultWebsiteID and ShowWebsiteSelection before SetupForm; after a save, AddList and DelList
''' hold the folders to add and to remove.
''' </summary>
Public Class frmEMEditContactWebsiteLinksApi

    Property ErrorDescription As String
    ''' <summary>
    ''' Websites are the folders' owners the user may edit. WebsiteLinks are the contact's current
    ''' links and decide which rows start checked.
    ''' </summary>
    Property Websites As List(Of EWebsite.ListItem)
    Property WebsiteLinks As List(Of ContactWebsiteLink.ContactWebsiteLinkItem)
    Property DefaultWebsiteID As String
    Property ShowWebsiteSelection As Boolean

    Property Saved As Boolean
    Property AddList As List(Of ContactWebsiteLink.FolderItem)
    Property DelList As List(Of ContactWebsiteLink.FolderItem)

    ''' <summary>
    ''' The two arrays pair up by index and set the row order. For example, index 3 pairs "Referral
    ''' Sources" with type 4. Both arrays must keep the same length.
    ''' </summary>
    Private Shared ReadOnly msFolderNames() As String = {"Subscribes", "Unsubscribes", "Referrals", "Referral Sources", "No Email Address", "Bad Email Address", "Bounced Email"}
    Private Shared ReadOnly miFolderTypes() As Integer = {1, 2, 5, 4, 9, 7, 8}

    ''' <summary>
    ''' One row of the list: a folder of a website and whether the contact was in it.
    ''' </summary>
    Private Class FolderRow
        Public WebsiteID As String
        Public FolderType As Integer
        Public Text As String
        Public WasLinked As Boolean
        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>
    ''' Without website selection only the default website's folders are listed. Returns 0 when
    ''' the list is filled.
    ''' </summary>
    Public Function SetupForm() As Integer
        Dim iReturn As Integer
        Try
            Icon = My.Resources.ico101
            ErrorDescription = ""
            Saved = False
            AddList = Nothing
            DelList = Nothing

            ' No websites is a failure. A null WebsiteLinks becomes an empty list so the Exists
            ' call below can run.
            If Websites Is Nothing OrElse Websites.Count = 0 Then
                iReturn = -187
                ErrorDescription = "There are no Marketing Folders that you have permission to edit."
            End If
            If WebsiteLinks Is Nothing Then WebsiteLinks = New List(Of ContactWebsiteLink.ContactWebsiteLinkItem)

            If iReturn = 0 Then
                lstFolders.Items.Clear()
                For Each oWebsite As EWebsite.ListItem In Websites
                    Dim sWebsiteID As String = oWebsite.WebsiteID
                    ' Website IDs are compared ignoring case. With selection off and two websites,
                    ' where the default matches the second, only the second website's seven rows
                    ' are listed.
                    If ShowWebsiteSelection OrElse String.Equals(sWebsiteID, DefaultWebsiteID, StringComparison.OrdinalIgnoreCase) Then
                        For iType As Integer = 0 To msFolderNames.Length - 1
                            Dim iFolderType As Integer = miFolderTypes(iType)
                            Dim oRow As New FolderRow
                            oRow.WebsiteID = sWebsiteID
                            oRow.FolderType = iFolderType
                            oRow.Text = oWebsite.Name & " - " & msFolderNames(iType)
                            ' A row starts checked when any link has the same website (ignoring
                            ' case) and the same folder type.
                            oRow.WasLinked = WebsiteLinks.Exists(Function(p) String.Equals(p.WebsiteID, sWebsiteID, StringComparison.OrdinalIgnoreCase) AndAlso p.FolderType = iFolderType)
                            lstFolders.Items.Add(oRow, oRow.WasLinked)
                        Next
                    End If
                Next
                ' Zero rows can only happen when selection is off and no website matches
                ' DefaultWebsiteID.
                If lstFolders.Items.Count = 0 Then
                    iReturn = -187
                    ErrorDescription = "You do not have permission to edit the folders of this website."
                End If
            End If

        Catch ex As Exception
            iReturn = -135
            ErrorDescription = "Unable to setup the form: " & ex.ToString
        End Try
        Return iReturn
    End Function

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Try
            ' New lists are built on each save. Only rows whose check state changed are added: a
            ' row that was linked and is now unchecked goes to DelList, and unchanged rows go
            ' nowhere.
            AddList = New List(Of ContactWebsiteLink.FolderItem)
            DelList = New List(Of ContactWebsiteLink.FolderItem)
            For i As Integer = 0 To lstFolders.Items.Count - 1
                Dim oRow As FolderRow = CType(lstFolders.Items(i), FolderRow)
                Dim bChecked As Boolean = lstFolders.GetItemChecked(i)
                If bChecked <> oRow.WasLinked Then
                    Dim oFolder As New ContactWebsiteLink.FolderItem
                    oFolder.WebsiteID = oRow.WebsiteID
                    oFolder.FolderType = oRow.FolderType
                    If bChecked Then AddList.Add(oFolder) Else DelList.Add(oFolder)
                End If
            Next
            ' Saved is True even when both lists are empty.
            Saved = True
            Close()
        Catch ex As Exception
            MAIN1.oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel leaves AddList and DelList as Nothing, as SetupForm set them.
        Saved = False
        Close()
    End Sub

End Class
End Namespace
