' Holds one PrinterSettings object for the caller and remembers, under a current-user registry
' key, which printer was chosen for each caller-supplied key name. GetPrinterWithDialog loads the
' saved printer through GetPrinterNoDialog when no settings are held yet. It then shows a print
' dialog seeded with those settings and, on OK, writes the printer name back through SavePrinter.
' Each function returns 0 on success or a negative code with ErrorDescription filled in, and
' DialogCanceled separates a user cancel from a failure.
Namespace QUAVABEX
Public Class QUAVABEXPrinterSelect

    ''' <summary>
    ''' Each printer name is stored as a value under this key, named by the sKey argument.
    ''' </summary>
    Private Const msKeyLocation As String = "SOFTWARE\Office Accelerator\Printers"
    Private msErrorDescription As String
    ''' <summary>
    ''' Reset at the start of every GetPrinterWithDialog call and set only when the dialog closes
    ''' without OK.
    ''' </summary>
    Private mbDialogCanceled As Boolean
    Private mPrinterSettings As System.Drawing.Printing.PrinterSettings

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
    ''' <summary>
    ''' Reads as an empty string while no settings are held; the setter creates default settings
    ''' first, so assigning a name alone yields a usable object.
    ''' </summary>
    Public Property PrinterName() As String
        Get
            On Error Resume Next
            Dim sReturn As String = ""
            If mPrinterSettings Is Nothing = False Then
                sReturn = mPrinterSettings.PrinterName
            End If
            Return sReturn
        End Get
        Set(ByVal value As String)
            On Error Resume Next
            If mPrinterSettings Is Nothing = True Then
                mPrinterSettings = New System.Drawing.Printing.PrinterSettings
            End If
            mPrinterSettings.PrinterName = value
        End Set
    End Property
    Public Property PrinterSettings() As System.Drawing.Printing.PrinterSettings
        Get
            Return mPrinterSettings
        End Get
        Set(ByVal value As System.Drawing.Printing.PrinterSettings)
            mPrinterSettings = value
        End Set
    End Property
    ''' <summary>
    ''' If settings are already held, the registry lookup is skipped and the dialog opens on them. A
    ''' nonzero code from GetPrinterNoDialog skips the dialog and is returned unchanged.
    ''' </summary>
    Public Function GetPrinterWithDialog(ByRef uOwnerForm As System.Windows.Forms.Form, ByVal sKey As String) As Integer
        Dim iReturn As Integer
        Dim bWasWaiting As Boolean
        Dim dlg As System.Windows.Forms.PrintDialog = Nothing
        On Error GoTo ErrorHandler
        mbDialogCanceled = False
        Me.ErrorDescription = ""
        ' A wait cursor would hide the dialog's pointer, so it is switched to the default here and
        ' put back at L0.
        If System.Windows.Forms.Cursor.Current Is Nothing = False Then
            If System.Windows.Forms.Cursor.Current.Equals(System.Windows.Forms.Cursors.WaitCursor) = True Then
                bWasWaiting = True
            End If
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        If mPrinterSettings Is Nothing = True Then
            iReturn = GetPrinterNoDialog(sKey)
        End If
        If iReturn = 0 Then
            dlg = New System.Windows.Forms.PrintDialog
            With dlg
                .PrinterSettings = mPrinterSettings
                .AllowCurrentPage = False
                .AllowPrintToFile = False
                .AllowSelection = False
                .AllowSomePages = False

                ' On OK the dialog's settings replace the held ones, and the result becomes
                ' SavePrinter's code, for example -958 when the registry key cannot be opened or
                ' created.
                If .ShowDialog(uOwnerForm) = System.Windows.Forms.DialogResult.OK Then
                    mPrinterSettings = .PrinterSettings
                    iReturn = SavePrinter(sKey)

                Else
                    mbDialogCanceled = True
                End If
            End With
        End If
' Reached both on success and through Resume from the handler, so cursor restore and dialog
' disposal run either way.
L0:
        On Error Resume Next
        If bWasWaiting = True Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        End If
        If dlg IsNot Nothing Then dlg.Dispose()
        Return iReturn
ErrorHandler:
        Me.ErrorDescription = "Unable to get the printer dialog settings: " & Err.Description
        iReturn = -954
        Resume L0
    End Function

    Public Function GetDefaultPrinter() As Integer
        Dim iReturn As Integer
        On Error GoTo ErrorHandler
        Me.ErrorDescription = ""
        ' A new PrinterSettings starts on the system default printer.
        mPrinterSettings = New System.Drawing.Printing.PrinterSettings


L0:
        On Error Resume Next
        Return iReturn
ErrorHandler:
        Me.ErrorDescription = "Unable to get the default printer settings: " & Err.Description
        iReturn = -955
        Resume L0
    End Function
    ''' <summary>
    ''' The saved name is adopted only if it exactly matches an installed printer. A saved printer
    ''' that is no longer installed falls back to default settings, and the function still returns
    ''' 0.
    ''' </summary>
    Public Function GetPrinterNoDialog(ByVal sKey As String) As Integer
        Dim iReturn As Integer
        On Error GoTo ErrorHandler
        ' Cleared first so the Nothing check after the loop shows whether a match was found.
        mPrinterSettings = Nothing
        Me.ErrorDescription = ""

        Dim rkey As Microsoft.Win32.RegistryKey

        Dim iPrinterCount As Integer
        Dim iNextPrinter As Integer
        Dim sPrinter As String

        rkey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(msKeyLocation, False)
        If rkey Is Nothing = False Then
            sPrinter = rkey.GetValue(sKey, "").ToString
            iPrinterCount = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            For iNextPrinter = 0 To iPrinterCount
                If sPrinter = System.Drawing.Printing.PrinterSettings.InstalledPrinters.Item(iNextPrinter) Then
                    mPrinterSettings = New System.Drawing.Printing.PrinterSettings
                    ' Fresh settings already target the default printer, so the name is assigned
                    ' only when the saved printer is a different one.
                    If mPrinterSettings.PrinterName <> sPrinter Then
                        mPrinterSettings.PrinterName = sPrinter
                    End If
                    Exit For
                End If
            Next
        End If
        If mPrinterSettings Is Nothing = True Then

            mPrinterSettings = New System.Drawing.Printing.PrinterSettings
        End If

L0:
        On Error Resume Next
        If rkey Is Nothing = False Then rkey.Close()
        Return iReturn
ErrorHandler:
        Me.ErrorDescription = "Unable to get the printer settings: " & Err.Description
        iReturn = -956
        Resume L0
    End Function
    ''' <summary>
    ''' Opens the key writable, creating it if absent. The held settings must exist; otherwise
    ''' reading PrinterName fails into the handler and -957 is returned.
    ''' </summary>
    Public Function SavePrinter(ByVal sKey As String) As Integer
        Dim iReturn As Integer
        On Error GoTo ErrorHandler

        Dim rKey As Microsoft.Win32.RegistryKey
        rKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(msKeyLocation, True)
        If rKey Is Nothing = True Then
            rKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(msKeyLocation)
        End If
        If rKey Is Nothing = True Then
            iReturn = -958
            Me.ErrorDescription = "Unable to save the printer value to the registry."
        Else
            rKey.SetValue(sKey, mPrinterSettings.PrinterName)
        End If
L0:
        On Error Resume Next
        ' Runs under Resume Next, so a key that was never opened does not raise here.
        rKey.Close()
        Return iReturn
ErrorHandler:
        Me.ErrorDescription = "Unable to save the printer settings: " & Err.Description
        iReturn = -957
        Resume L0
    End Function
End Class
End Namespace
