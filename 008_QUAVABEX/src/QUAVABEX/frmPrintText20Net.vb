' A dialog that collects options for printing text (font, header, date, page number, preview) and
' a printer choice. SetupForm must run before the form is shown: it loads a default printer under
' a fixed key, lists the installed fonts and copies the passed settings into the controls. OK
' writes the control values back into the stored settings and sets IsOK, while Cancel clears it.
' Both buttons hide the form, so the caller can still read IsOK and DocPrinterSettings afterwards.
Imports System.Drawing.Printing

Namespace QUAVABEX
Public Class frmPrintText20Net
    Private mbIsOK As Boolean
    Private mPrintPBSettings As AccPrintSettingsPB
    Private mDocPrinterSettings As PrinterSettings

    ''' <summary>
    ''' Both the no-dialog and dialog printer lookups use this same key.
    ''' </summary>
    Private Const cPrinterKey As String = "PB Text"

    Public ReadOnly Property ErrorDescription As String

    Public ReadOnly Property IsOK As Boolean
        Get
            Return mbIsOK
        End Get
    End Property

    Public Property DocPrinterSettings As PrinterSettings
        Get
            Return mDocPrinterSettings
        End Get
        Set(value As PrinterSettings)
            mDocPrinterSettings = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 on success, or -3823 with ErrorDescription set if any step raises an error.
    ''' </summary>
    Public Function SetupForm(ByRef uPrintPBSettings As AccPrintSettingsPB) As Integer

        On Error GoTo SetupForm_Error

        Dim lErrNo As Integer

        lErrNo = 0
        _ErrorDescription = ""
        mbIsOK = False

        Icon = My.Resources.ico101

        Dim printerSelect As QUAVABEXPrinterSelect = New QUAVABEXPrinterSelect
        ' A nonzero result leaves the label and mDocPrinterSettings unchanged, so
        ' DocPrinterSettings can stay Nothing until a printer is picked.
        If printerSelect.GetPrinterNoDialog(cPrinterKey) = 0 Then
            lblPrinter.Text = printerSelect.PrinterName
            mDocPrinterSettings = printerSelect.PrinterSettings
        End If

        Dim fontsCollection As Drawing.Text.InstalledFontCollection = New Drawing.Text.InstalledFontCollection()
        Dim fontFamlies() As Drawing.FontFamily = fontsCollection.Families
        For Each f As Drawing.FontFamily In fontFamlies
            cboFont.Items.Add(f.Name)
        Next
        fontsCollection.Dispose()

        mPrintPBSettings = uPrintPBSettings
        With mPrintPBSettings
            ' Get stored Font name.
            For nCtr As Integer = 0 To (cboFont.Items.Count - 1)
                If (cboFont.Items.Item(nCtr).ToString() = .FontName) Then
                    cboFont.SelectedItem = cboFont.Items.Item(nCtr)
                    Exit For
                End If
            Next
            numFont.Value = .FontPointSize
            chkFontBold.Checked = .FontBold
            chkFontItalics.Checked = .FontItalic

            txtHeader.Text = .Header
            chkUseDate.Checked = .UseDate
            chkUsePage.Checked = .UsePage
            chkIsPrintPreview.Checked = .IsPrintPreview
        End With

SetupForm_Exit:
        ' This keeps the return assignment from raising a second error.
        On Error Resume Next
        SetupForm = lErrNo
        Exit Function

SetupForm_Error:

        _ErrorDescription = "Unable to setup the contact print form: " & Err.Description
        lErrNo = -3823
        Resume SetupForm_Exit

    End Function

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        mbIsOK = False
        Hide()
    End Sub

    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click

        ' If no font is selected, the FontName line fails and is skipped, so the previous font
        ' name is kept while the other values are still saved.
        On Error Resume Next
        With mPrintPBSettings
            .FontName = cboFont.SelectedItem.ToString
            .FontPointSize = numFont.Value
            .FontBold = chkFontBold.Checked
            .FontItalic = chkFontItalics.Checked
            .Header = txtHeader.Text
            .UseDate = chkUseDate.Checked
            .UsePage = chkUsePage.Checked
            .IsPrintPreview = chkIsPrintPreview.Checked
        End With

        mbIsOK = True
        Hide()
    End Sub

    Private Sub btnPrinter_Click(sender As System.Object, e As System.EventArgs) Handles btnPrinter.Click

        On Error Resume Next

        Dim printerSelect As QUAVABEXPrinterSelect = New QUAVABEXPrinterSelect
        ' The selector is given the current settings, so the dialog starts from the printer
        ' already chosen.
        If Not mDocPrinterSettings Is Nothing Then
            printerSelect.PrinterSettings = mDocPrinterSettings
        End If

        If printerSelect.GetPrinterWithDialog(Me, cPrinterKey) <> 0 Then
            oaMsgBox(Me, printerSelect.ErrorDescription, "")
        Else
            ' A canceled dialog keeps the earlier printer and label.
            If printerSelect.DialogCanceled = False Then
                lblPrinter.Text = printerSelect.PrinterName
                mDocPrinterSettings = printerSelect.PrinterSettings
            End If
        End If

    End Sub

End Class
End Namespace
