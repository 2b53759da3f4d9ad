' Both functions put an import wizard or an address-list export behind a permission flag passed in
' by the caller, and return 0 on success or a negative error code. Each one sets the global busy
' flag first and restores it in Finally, so every exit path resets it. Errors go into a
' description string that is shown once, in Finally.
Namespace QUAVABEX
Module DbMainModImportExport
    ''' <summary>
    ''' This is the Import wizard
    ''' </summary>
    ''' <param name="mainform"></param>
    ''' <returns></returns>
    Public Function ImportContactsNet(ByVal mainform As DbmainFrm, ByVal bUserHasImportRight As Boolean) As Integer

        ImportContactsNet = 0
        Dim sErrorDescription As String = ""
        ' The state saved here is handed to gBusyOff in Finally, which still runs after the early
        ' Exit Function below.
        Dim bWasBusy As Boolean = gbBusyOn()

        Try

            If bUserHasImportRight = False Then
                ImportContactsNet = -101
                sErrorDescription = "You do not have permission to import contacts."
                Exit Function
            End If

            ' Call the import wizard
            Dim form As New QUAVABEX.Import.ImportWizard
            ImportContactsNet = form.cDoImport(mainform)

            ' This check ignores the wizard's return code, so categories created during an import
            ' that fails are still reloaded.
            If form.CreatedCategories Then
                myReloadCats(mainform)
            End If

            If ImportContactsNet = 0 Then
                ' Update the Import Search Tabs collections.
                If mainform.mImportFoldersApi IsNot Nothing Then
                    myLoadSearchImportFolders(mainform, True, "")
                End If
            End If

        Catch ex As Exception
            ' Handle the error.
            ImportContactsNet = -555
            sErrorDescription = "Error in myImport: " & ex.ToString
        Finally

            ' Start: Handle errors.
            If sErrorDescription.Length > 0 Then
                oaMsgBox(mainform, sErrorDescription, "")
            End If
            ' End: Handle errors.

            ' Start: Restore the Busy flag.
            gBusyOff(bWasBusy)
            ' End: Restore the Busy flag.
        End Try
    End Function

    Public Function ExportAddressList2(ByVal mainform As DbmainFrm, ByVal bUserHasExportRight As Boolean) As Integer
        ExportAddressList2 = 0
        Dim sErrorDescription As String = ""
        Dim bWasBusy As Boolean = gbBusyOn()
        Try

            If bUserHasExportRight Then
                Dim form As New winformExportAddressListApi
                ' Returning from inside Try still runs Finally, so focus and the busy flag are
                ' reset and the export's own result is passed back unchanged.
                Return form.ExportAddressList(mainform, mainform.CurrentSREidList())
            Else
                ExportAddressList2 = -192
                sErrorDescription = "You do not have sufficient rights to Export Contact Data."
            End If
        Catch ex As Exception
            ExportAddressList2 = -193
            sErrorDescription = ex.ToString
        Finally

            If Not String.IsNullOrWhiteSpace(sErrorDescription) Then
                oaMsgBox(mainform, sErrorDescription, "")
            End If

            ' Focus returns to the search-result panel on every path, including errors.
            mainform.ActiveControl = mainform.panelSR

            gBusyOff(bWasBusy)
            Cursor.Current = Cursors.Default
        End Try
    End Function

End Module
End Namespace
