Imports System.IO
Imports Microsoft
Imports Microsoft.Win32
Namespace QUAVABEX
''' <summary>
''' Helper functions, primarily for launching other applications.
''' </summary>
Module AccAppHelper


    ''' <summary>
    ''' Returns True only when oacal.exe exists beside the program and no window with the calendar
    ''' title is found. bReply is set before the launch, so True does not confirm that the process
    ''' started. An already running calendar gives False.
    ''' </summary>
    Public Function StartCalendar(Optional ByVal bMinimized As Boolean = False) As Boolean
        ' When the Calendar has been started, this returns True.

        On Error Resume Next

        Dim bReply As Boolean = False

        Dim sFilePath As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "oacal.exe")
        If IO.File.Exists(sFilePath) = False Then
            ' The calendar is not installed.
            ' Exit the function.
            Exit Function
        End If

        Dim sTitle As String

        sTitle = "Office Accelerator Calendar"

        Dim oAppFinder As New AccAppFinder

        Select Case oAppFinder.FindAppByTitle(sTitle, True)
            Case 0
                If oAppFinder.AppIsFound = False Then
                    bReply = True

                    Dim oLogin As New AccClientDefaultLogin

                    With gSessionWeb
                        oLogin.AccountName = .AccountName
                        oLogin.UserName = .UserName
                        oLogin.UserPW = .UserPassword
                    End With

                    Dim sDefaultLogin As String = ""

                    ' If the encrypted login cannot be created, the calendar starts without login
                    ' arguments. When minimized with a login, the arguments read "/MIN /NOSAVE
                    ' /DL=" followed by the login.
                    Select Case oLogin.CreateEncryptedDefaultLogin()
                        Case 0
                            sDefaultLogin = "/NOSAVE /DL=" & oLogin.DefaultLogin
                        Case Else
                            ' Do Nothing at this time.
                    End Select

                    If bMinimized Then sDefaultLogin = "/MIN " & sDefaultLogin

                    Dim oShellExec As New clsShellExec3
                    oShellExec.ShellExecuteOpen2(sFilePath, sDefaultLogin, "")
                End If
        End Select

        Return bReply
    End Function

    Public Sub MyAccountWebsite()
        ' Description: Opens the web page to update account settings.

        Try
            'Create a new instance of the browser
            Call New clsShellExec3().ShellExecuteOpen2("https://app.contacts.example/MyAccount/Review")
        Catch
            ' Do Nothing, since we really can't do anything.
        End Try

    End Sub
#Region "Programs"
    Public Sub ShowCalculator(Optional ByVal uParentForm As System.Windows.Forms.Form = Nothing)

        ' Description: This sub displays the Windows Calculator.

        ' Turn off error checking.
        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor
        Dim bReached As Boolean
        Dim sTitle As String
        Dim sFile As String

        sTitle = "calculator"
        sFile = "calc.exe"
        Dim oAppFinder As New AccAppFinder
        ' An already open calculator counts as reached, and no second copy is started. The failure
        ' message appears only when a parent form is given.
        Select Case oAppFinder.FindAppByTitle(sTitle, True)
            Case 0
                If oAppFinder.AppIsFound Then
                    bReached = True
                Else
                    Dim oShell As New clsShellExec3
                    Select Case oShell.ShellExecuteOpen2(sFile, "", "")
                        Case 0
                            ' Started it.
                            bReached = True
                        Case Else
                            ' Failed to start it.  Do nothing.
                    End Select
                End If
        End Select

        Cursor.Current = Cursors.Default

        If bReached = False Then
            If uParentForm IsNot Nothing Then
                oaMsgBox(uParentForm, "The Calculator could not be started.", "")
            End If
        End If
    End Sub

    Public Sub StartSELVENO(ByVal mainform As DbmainFrm)
        ' Description: Start the Keyboard Shortcut Tutor.

        ' Turn off error checking.
        On Error Resume Next

        ' A missing tutor exe ends the call silently.
        Dim sFile As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "selveno.exe")

        If IO.File.Exists(sFile) = False Then
            ' The tutor is not installed.
            ' Exit the function.
            Exit Sub
        End If

        Dim oShell As New clsShellExec3

        ' The tutor is started without focus, and the main form is then activated again
        ' explicitly.
        oShell.ShellNoFocus(sFile, "")

        ' For some reason, the above "No activate" does not seem
        ' to solve the problem.  Therefore, I will reactivate PB.
        myActivatePB(mainform)
    End Sub
#End Region
#Region "Master Control"
    Public Sub ShowPB(ByVal mainform As DbmainFrm)
        ' Description: Activate the PB if it is displayed.

        ' Turn off error checking.
        On Error Resume Next

        With mainform
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            End If

            ' Setting TopMost on and straight back off brings the window to the front without
            ' leaving it always on top.
            .TopMost = True
            .TopMost = False

            'Study10 - Activates the form if it's visible.
            If .Visible Then
                ' AppActivate looks up the window by its title text.
                AppActivate(.Text)
            End If

            Dim dt As Date

            ' The window is held topmost for about 300 ms while DoEvents keeps messages flowing,
            ' then released so other windows can cover it again.
            .TopMost = True
            dt = Now.AddMilliseconds(300)

            Do While dt > Now
                Application.DoEvents()
            Loop

            .TopMost = False
        End With
    End Sub

    Private Sub myActivatePB(ByVal mainform As DbmainFrm)
        ' Description: Activate the PB if it is displayed.
        ' Remember that myActivatePB should not be called if ShowPB is called.

        ' Turn off error checking.
        On Error Resume Next

        With mainform
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            End If

            .TopMost = True
            .TopMost = False

            ' PB may end up in the background if oa calendar made active and then exited
            If .Visible Then
                ' Activate works on the form object itself, where ShowPB goes by the window title.
                .Activate()
            End If

            Dim dt As Date

            .TopMost = True
            dt = Now.AddMilliseconds(300)

            Do While dt > Now
                Application.DoEvents()
            Loop

            .TopMost = False
        End With
    End Sub


#End Region
#Region "Word Processor"
    ''' <summary>
    ''' The order decides the choice: Word first, then WordPerfect, then WordPad. The result is
    ''' empty when none is found or on any error.
    ''' </summary>
    Public Function FindWordProcessor() As String
        Try
            FindWordProcessor = FindMSWord()

            If String.IsNullOrEmpty(FindWordProcessor) Then
                FindWordProcessor = FindWordPerfect()

                If String.IsNullOrEmpty(FindWordProcessor) Then
                    FindWordProcessor = FindWordPad()
                End If
            End If
        Catch
            FindWordProcessor = ""
        End Try
    End Function

    Public Function FindMSWord() As String
        ' Purpose: This tries to find a Microsoft Word File.
        Dim sFiles() As String
        Dim iNews As Integer

        FindMSWord = ""
        Try
            Dim i As Integer
            Dim j As Integer

            i = 0
            ' Indexes 0 to 20 give 21 slots, and 14 are used. A 22nd path would raise an index
            ' error, which the Catch turns into an empty result. The first existing path wins, so
            ' order sets the preference.
            ReDim sFiles(20)

            sFiles(i) = "C:\Program Files\Microsoft Office\Office17\winword.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files\Microsoft Office\root\Office16\winword.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files\Microsoft Office\Office16\winword.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files\Microsoft Office\Office15\winword.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files\Microsoft Office\Office14\winword.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files\Microsoft Office\Office12\winword.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files\Microsoft Office\Office11\winword.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files (x86)\Microsoft Office\Office17\winword.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files (x86)\Microsoft Office\Office16\winword.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files (x86)\Microsoft Office\root\Office16\winword.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files (x86)\Microsoft Office\Office15\winword.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files (x86)\Microsoft Office\Office14\winword.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files (x86)\Microsoft Office\Office12\winword.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files (x86)\Microsoft Office\Office11\winword.exe"
            i = i + 1

            For j = 0 To i - 1
                If File.Exists(sFiles(j)) Then
                    FindMSWord = sFiles(j)
                    Exit For
                End If
            Next j
        Catch
            FindMSWord = ""
        End Try
    End Function

    Public Function FindWordPerfect() As String
        ' Purpose: This tries to find a Word Perfect File.
        Dim sFiles() As String
        Dim iNews As Integer

        FindWordPerfect = ""
        Try
            Dim i As Integer
            Dim j As Integer

            i = 0
            ' 16 of the 21 slots are used, newest X10 down to X3, with Program Files searched
            ' before Program Files (x86).
            ReDim sFiles(20)

            sFiles(i) = "C:\Program Files\Corel\WordPerfect Office X10\Programs\wpwin20.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files\Corel\WordPerfect Office X9\Programs\wpwin19.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files\Corel\WordPerfect Office X8\Programs\wpwin18.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files\Corel\WordPerfect Office X7\Programs\wpwin17.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files\Corel\WordPerfect Office X6\Programs\wpwin16.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files\Corel\WordPerfect Office X5\Programs\wpwin15.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files\Corel\WordPerfect Office X4\Programs\wpwin14.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files\Corel\WordPerfect Office X3\Programs\wpwin13.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files (x86)\Corel\WordPerfect Office X10\Programs\wpwin20.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files (x86)\Corel\WordPerfect Office X9\Programs\wpwin19.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files (x86)\Corel\WordPerfect Office X8\Programs\wpwin18.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files (x86)\Corel\WordPerfect Office X7\Programs\wpwin17.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files (x86)\Corel\WordPerfect Office X6\Programs\wpwin16.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files (x86)\Corel\WordPerfect Office X5\Programs\wpwin15.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files (x86)\Corel\WordPerfect Office X4\Programs\wpwin14.exe"
            i = i + 1

            sFiles(i) = "C:\Program Files (x86)\Corel\WordPerfect Office X3\Programs\wpwin13.exe"
            i = i + 1

            For j = 0 To i - 1
                If Not String.IsNullOrEmpty(sFiles(j)) Then
                    If File.Exists(sFiles(j)) Then
                        FindWordPerfect = sFiles(j)
                        Exit For
                    End If
                End If
            Next j
        Catch
            FindWordPerfect = ""
        End Try
    End Function

    Public Function FindWordPad() As String
        ' Purpose: This tries to find the standard Windows WordPad file.
        Dim sFiles() As String
        Dim iNews As Integer

        FindWordPad = ""
        Try
            Dim i As Integer
            Dim j As Integer

            i = 0
            ' Only one path is listed. Further paths can go in slots 1 to 20.
            ReDim sFiles(20)

            sFiles(i) = "C:\Program Files\Windows NT\Accessories\wordpad.exe"
            i = i + 1

            For j = 0 To i - 1
                If File.Exists(sFiles(j)) Then
                    FindWordPad = sFiles(j)
                    Exit For
                End If
            Next j
        Catch
            FindWordPad = ""
        End Try
    End Function

    ''' <summary>
    ''' Starts the word processor from the ini path or from the search, unless a program with the
    ''' same exe name is already running.
    ''' </summary>
    Public Sub StartWordProcessor(ByVal mainform As DbmainFrm)
        Dim iReply As Integer
        Dim sErrDesc As String = ""

        Try
            ' Start the word processor indicated in oaoffice.ini
            ' 2/17/2017  It looks like the oa var never got set.

            ' Read from the oaoffice.ini to determine where the Word processor is.
            Dim sFilePath As String = mIniFileFunctions.oaGetString("Office Accelerator", "WPExe", "OFFICEA.INI").Trim()

            ' The ini setting wins, and the built-in search runs only when that setting is empty
            ' or blank.
            If String.IsNullOrEmpty(sFilePath) Then sFilePath = FindWordProcessor()
            If String.IsNullOrEmpty(sFilePath) Then
                iReply = -101
                sErrDesc = "Please go to the menu 'File|Options|Word Processor Path' and set the location of your word processor."
            End If

            ' Determine the executable name of the Word Processor.
            ' Used in case the application is already open.
            Dim sFile As String = ""
            If iReply = 0 Then
                sFile = Path.GetFileName(sFilePath)
                If String.IsNullOrEmpty(sFile) Then
                    iReply = -102
                    sErrDesc = "Unable to parse the file name for the given file: " &
                        System.Environment.NewLine & System.Environment.NewLine &
                        sFilePath & System.Environment.NewLine & System.Environment.NewLine &
                        "Please go to the menu 'File|Options|Word Processor Path' and set the location of your word processor."
                End If
            End If

            ' Check if the application is currently running.
            Dim bAlreadyExists As Boolean = False
            If iReply = 0 Then
                Dim oAppFinder As New AccAppFinder
                ' Look for the application by the name of the exe file.
                Select Case oAppFinder.FindAppByExe(sFile, True)
                    Case 0
                        bAlreadyExists = oAppFinder.AppIsFound
                    Case Else
                        ' Unknown error.
                        ' Not processing this at this time.
                End Select
            End If

            Dim bOpened As Boolean = False
            If iReply = 0 And bAlreadyExists = False Then
                ' Try to start it.
                Dim oAppExec As New clsShellExec3

                ' The path is quoted so that folders with spaces, such as Program Files, stay a
                ' single argument.
                Select Case oAppExec.ShellExecuteOpen2("""" & sFilePath & """", "", "")
                    Case 0
                        bOpened = True
                    Case Else
                        ' Error occurred.
                        ' Not processing this at this time.
                End Select
            End If

            If iReply = 0 Then
                If bAlreadyExists = False AndAlso bOpened = False Then
                    iReply = -104
                    sErrDesc = "Could not switch back to, or execute, your Word Processor: " & System.Environment.NewLine & sFilePath & System.Environment.NewLine & "Please go to the menu 'File|Options|Word Processor Path' and set the location of your word processor."
                End If
            End If
        Catch ex As Exception
            ' Failsafe to prevent unexpected exceptions.
            iReply = -103
            sErrDesc = "Unexpected error: " & ex.ToString
        Finally
            If iReply <> 0 Then
                If String.IsNullOrEmpty(sErrDesc) = False Then
                    oaMsgBox(mainform, sErrDesc, "")
                End If
            End If
        End Try
    End Sub

#End Region
End Module
End Namespace
