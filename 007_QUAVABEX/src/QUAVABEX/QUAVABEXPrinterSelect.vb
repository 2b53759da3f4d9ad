' Chooses a printer and remembers the choice by a caller-supplied key. GetPrinterNoDialog loads
' the name saved under that key and keeps it only while that printer is still installed, otherwise
' falling back to the default printer. GetPrinterWithDialog loads that way when nothing is held
' yet, shows the print dialog on the held settings and, on OK, stores the chosen name through
' SavePrinter. GetDefaultPrinter and the PrinterName and PrinterSettings properties replace or
' change the held settings directly.
Imports System.Drawing.Printing
Imports Microsoft.Win32
Namespace QUAVABEX
''' <summary>
''' Keeps one PrinterSettings and remembers a printer name per caller-chosen key under
''' HKEY_CURRENT_USER. Methods return a QUAVABEXError code and put the message text in
''' ErrorDescription.
''' </summary>
Public Class QUAVABEXPrinterSelect
    ''' <summary>
    ''' Subkey path opened under Registry.CurrentUser; each sKey is a value name inside it that
    ''' holds one printer name.
    ''' </summary>
    Private Const msKeyLocation = "SOFTWARE\Office Accelerator\Printers"
    Private msErrorDescription As String
    Private mbDialogCanceled As Boolean
    ''' <summary>
    ''' Stays Nothing until a method or the PrinterName setter fills it; until then PrinterName
    ''' reads as an empty string.
    ''' </summary>
    Private mPrinterSettings As PrinterSettings

    Public Sub New()
        On Error Resume Next
        msErrorDescription = ""
        mPrinterSettings = Nothing
    End Sub

    Public Property ErrorDescription() As String
        Get
            Return msErrorDescription
        End Get
        Set(ByVal value As String)
            msErrorDescription = value
        End Set
    End Property

    Public ReadOnly Property DialogCanceled() As Boolean
        Get
            Return mbDialogCanceled
        End Get
    End Property

    Public Property PrinterName() As String
        Get
            On Error Resume Next
            PrinterName = ""
            If mPrinterSettings Is Nothing = False Then
                PrinterName = mPrinterSettings.PrinterName
            End If
        End Get
        Set(ByVal value As String)
            On Error Resume Next
            ' Setting a name while no settings are held first creates default settings, then
            ' switches their printer.
            If mPrinterSettings Is Nothing Then
                mPrinterSettings = New PrinterSettings
            End If
            mPrinterSettings.PrinterName = value
        End Set
    End Property

    Public Property PrinterSettings() As PrinterSettings
        Get
            Return mPrinterSettings
        End Get
        Set(ByVal value As PrinterSettings)
            mPrinterSettings = value
        End Set
    End Property

    Public Function GetPrinterWithDialog(ByRef uOwnerForm As Windows.Forms.Form, ByVal sKey As String) As Integer
        Dim lRet As Int32
        Dim bHadWaitCursor As Boolean
        Dim dlgPrinter As System.Windows.Forms.PrintDialog

        On Error GoTo INIT_ERROR
        mbDialogCanceled = False
        msErrorDescription = ""

        ' Remembers a wait cursor so INIT_EXIT can put it back after the modal dialog has been
        ' shown with the normal cursor.
        If Cursor.Current Is Nothing = False AndAlso Cursor.Current.Equals(Cursors.WaitCursor) Then
            bHadWaitCursor = True
        End If
        Cursor.Current = Cursors.Default

        ' The registry lookup runs only when no settings are held; otherwise lRet is still 0, and
        ' the dialog opens on the current settings.
        If mPrinterSettings Is Nothing Then
            'get the previous settings (if any)
            lRet = GetPrinterNoDialog(sKey)
        End If

        ' A failed registry read skips the dialog and returns that error code.
        If lRet = QUAVABEXError.success Then
            dlgPrinter = New System.Windows.Forms.PrintDialog
            With dlgPrinter
                .PrinterSettings = mPrinterSettings
                .AllowCurrentPage = False
                .AllowPrintToFile = False
                .AllowSelection = False
                .AllowSomePages = False
                ' OK replaces the held settings and saves the name under sKey, and that save
                ' result becomes the return code. Cancel returns success with DialogCanceled set,
                ' so callers must check that flag as well.
                If .ShowDialog(uOwnerForm) = Windows.Forms.DialogResult.OK Then
                    mPrinterSettings = .PrinterSettings
                    lRet = SavePrinter(sKey)
                Else
                    mbDialogCanceled = True
                End If
            End With
        End If

INIT_EXIT:
        On Error Resume Next

        If bHadWaitCursor Then
            Cursor.Current = Cursors.WaitCursor
        End If

        If dlgPrinter Is Nothing = False Then
            dlgPrinter.Dispose()
        End If

        GetPrinterWithDialog = lRet
        Exit Function

INIT_ERROR:
        msErrorDescription = "Unable to get the printer dialog settings: " & Err.Description
        lRet = QUAVABEXError.GetPrintDiaSettings
        Resume INIT_EXIT

    End Function

    Public Function GetDefaultPrinter() As Integer
        Dim lRet As Int32

        On Error GoTo INIT_ERROR
        msErrorDescription = ""
        ' A new PrinterSettings starts on the system default printer and replaces whatever was
        ' held before.
        mPrinterSettings = New PrinterSettings

INIT_EXIT:
        On Error Resume Next

        GetDefaultPrinter = lRet
        Exit Function

INIT_ERROR:
        msErrorDescription = "Unable to get the default printer settings: " & Err.Description
        lRet = QUAVABEXError.GetDefaultPrinter
        Resume INIT_EXIT

    End Function

    Public Function GetPrinterNoDialog(ByVal sKey As String) As Integer
        Dim lRet As Int32
        Dim rkPrinters As RegistryKey
        Dim sPrinter As String
        Dim lIndex As Int32

        On Error GoTo INIT_ERROR
        ' Cleared first so the check below can tell whether the saved name matched an installed
        ' printer.
        mPrinterSettings = Nothing
        msErrorDescription = ""

        rkPrinters = Registry.CurrentUser.OpenSubKey(msKeyLocation, False)
        If rkPrinters Is Nothing = False Then
            sPrinter = rkPrinters.GetValue(sKey, "").ToString
            ' The saved name is used only if it is still among the installed printers; a printer
            ' that has been removed falls through to the default.
            For lIndex = 0 To PrinterSettings.InstalledPrinters.Count - 1
                If sPrinter = PrinterSettings.InstalledPrinters(lIndex) Then
                    'create it
                    mPrinterSettings = New PrinterSettings
                    If mPrinterSettings.PrinterName = sPrinter Then
                        'already set
                    Else
                        mPrinterSettings.PrinterName = sPrinter
                    End If
                    Exit For
                End If
            Next
        End If
        ' No key, no saved value or no installed match all end with the default printer, and lRet
        ' stays success in each of these cases.
        If mPrinterSettings Is Nothing Then
            'default
            mPrinterSettings = New PrinterSettings
        End If

INIT_EXIT:
        On Error Resume Next

        If rkPrinters Is Nothing = False Then
            rkPrinters.Close()
        End If

        GetPrinterNoDialog = lRet
        Exit Function

' After an exception, mPrinterSettings can be left Nothing; GetPrinterWithDialog then skips the
' dialog because lRet is no longer success.
INIT_ERROR:
        msErrorDescription = "Unable to get the printer settings: " & Err.Description
        lRet = QUAVABEXError.GetPrinterSettings
        Resume INIT_EXIT

    End Function

    Public Function SavePrinter(ByVal sKey As String) As Integer
        Dim lRet As Int32
        Dim rkPrinters As RegistryKey

        On Error GoTo INIT_ERROR
        ' Opens the key for writing and creates it when it is absent. Settings must already be
        ' held, because reading PrinterName from Nothing raises an error that returns
        ' SavePrinterSettings.
        rkPrinters = Registry.CurrentUser.OpenSubKey(msKeyLocation, True)
        If rkPrinters Is Nothing Then
            rkPrinters = Registry.CurrentUser.CreateSubKey(msKeyLocation)
        End If
        If rkPrinters Is Nothing Then
            lRet = QUAVABEXError.NotSuccessful
            msErrorDescription = "Unable to save the printer value to the registry."
        Else
            'NOTE: this writes to HKEY_CURRENT_USER\Software\Office Accelerator\Printers
            rkPrinters.SetValue(sKey, mPrinterSettings.PrinterName)
        End If

INIT_EXIT:
        On Error Resume Next

        ' Close runs under On Error Resume Next, so a Nothing key left by an earlier failure is
        ' passed over.
        rkPrinters.Close()

        SavePrinter = lRet
        Exit Function

INIT_ERROR:
        msErrorDescription = "Unable to save the printer settings: " & Err.Description
        lRet = QUAVABEXError.SavePrinterSettings
        Resume INIT_EXIT

    End Function

End Class

End Namespace
