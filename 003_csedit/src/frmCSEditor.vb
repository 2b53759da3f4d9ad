Public Class frmCSEditor
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

#Region "Event Handlers"
    ''' <summary>
    ''' Dirty flag. It is set by edits in the four text boxes and by accepted property changes. It
    ''' is cleared only by a successful save, by a New or Open that completes, or by answering No
    ''' when asked to save on exit.
    ''' </summary>
    Private mbChanged As Boolean
    ''' <summary>
    ''' Path of the current document. Nothing or blank means the document has never been saved, so a
    ''' save has to ask for a name.
    ''' </summary>
    Private msFileName As String

    Const mcTitleBar As String = "Accelerator Tool Bar Script Editor"

    ''' <summary>
    ''' Highest index of the recent-files array, so the list holds 20 entries (indexes 0 through
    ''' 19).
    ''' </summary>
    Const miMRUmax As Integer = 19
    ''' <summary>
    ''' Recent-file paths, newest at index 0. The first blank entry ends the list. This array stays
    ''' unallocated until myLoadMRU runs at form load, and any earlier use fails inside the
    ''' swallowed Try blocks.
    ''' </summary>
    Dim msMRU() As String

    ''' <summary>
    ''' These metadata fields are not shown in any control. They are filled from an opened file or
    ''' the properties dialog and written back on every save.
    ''' </summary>
    Private msAuthor As String
    Private msCopyright As String
    Private msURL As String
    Private msEmail As String
    Private msVersion As String
    Private msReleaseDate As String
    Private msPassword As String

    Private Sub mnuFileNew_Click(sender As Object, e As EventArgs) Handles mnuFileNew.Click
        myFileNew()
    End Sub

    Private Sub mnuFileOpen_Click(sender As Object, e As EventArgs) Handles mnuFileOpen.Click
        myFileOpen()
    End Sub

    Private Sub mnuFileSave_Click(sender As Object, e As EventArgs) Handles mnuFileSave.Click
        myFileSave(False)
    End Sub

    Private Sub mnuFileSaveAs_Click(sender As Object, e As EventArgs) Handles mnuFileSaveAs.Click
        myFileSaveAs()
    End Sub

    Private Sub mnuProperties_Click(sender As Object, e As EventArgs) Handles mnuProperties.Click
        myProperties()
    End Sub

    Private Sub mnuCompile_Click(sender As Object, e As EventArgs) Handles mnuCompile.Click
        myCompile()
    End Sub

    Private Sub mnuToggleCompilerStatus_Click(sender As Object, e As EventArgs) Handles mnuToggleCompilerStatus.Click
        myToggleCompileStatusView()
    End Sub

    Private Sub mnuExit_Click(sender As Object, e As EventArgs) Handles mnuExit.Click
        myExit()
    End Sub

    Private Sub tsbtnFileNew_Click(sender As Object, e As EventArgs) Handles tsbtnFileNew.Click
        myFileNew()
    End Sub

    Private Sub tsbtnFileOpen_Click(sender As Object, e As EventArgs) Handles tsbtnFileOpen.Click
        myFileOpen()
    End Sub

    Private Sub tsbtnFileSave_Click(sender As Object, e As EventArgs) Handles tsbtnFileSave.Click
        myFileSave(False)
    End Sub

    Private Sub tsbtnProperties_Click(sender As Object, e As EventArgs) Handles tsbtnProperties.Click
        myProperties()
    End Sub

    Private Sub tsbtnCompile_Click(sender As Object, e As EventArgs) Handles tsbtnCompile.Click
        myCompile()
    End Sub

    Private Sub txtTitle_TextChanged(sender As Object, e As EventArgs) Handles txtTitle.TextChanged
        mbChanged = True
    End Sub

    Private Sub txtDesc_TextChanged(sender As Object, e As EventArgs) Handles txtDesc.TextChanged
        mbChanged = True
    End Sub

    Private Sub txtVars_TextChanged(sender As Object, e As EventArgs) Handles txtVars.TextChanged
        mbChanged = True
    End Sub

    Private Sub txtCode_TextChanged(sender As Object, e As EventArgs) Handles txtCode.TextChanged
        mbChanged = True
    End Sub

    ''' <summary>
    ''' Opens the path shown on the clicked recent-file item, because a ToolStripItem's ToString
    ''' returns its Text, which myLoadMRUMenuItems sets to the full path.
    ''' </summary>
    Private Sub MRU_Clicked(sender As Object, e As EventArgs)
        myFileOpen(sender.ToString)
    End Sub

#End Region

#Region "Compiler"
    ''' <summary>
    ''' Returns 0 on success, -101 if the status pane could not be prepared, or the compiler's
    ''' nonzero result. Only the variable and code sections reach the compiler; the title and
    ''' description are not compiled.
    ''' </summary>
    Private Function myCompile() As Integer
        Dim iReturnValue As Integer = 0

        Try
            ' Clears the status pane and makes it visible first, so the messages appended below
            ' land on a fresh log.
            iReturnValue = myCompileStatus_Start()

            'Compile the script.
            If iReturnValue = 0 Then
                Dim oCSEditorScript As New IxreriaScriptFile
                oCSEditorScript.VariableSection = txtVars.Lines
                oCSEditorScript.CodeSection = txtCode.Lines

                Dim sCompileError As String = ""
                With New IxreriaScriptCompiler
                    .ScriptFile = oCSEditorScript
                    iReturnValue = .Compile()
                    If Not iReturnValue = 0 Then
                        ' Prefers the compiler's single error description and falls back to its
                        ' collected compiler errors when the description is empty.
                        If Not String.IsNullOrEmpty(.ErrorDescription) Then
                            sCompileError = .ErrorDescription
                        Else
                            sCompileError = .CompilerErrors
                        End If
                        myCompileStatus_Append("Compiler Errors:" + System.Environment.NewLine + sCompileError)
                    Else
                        myCompileStatus_Append("Completed Successfully")
                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, mcTitleBar)
        End Try

        Return iReturnValue
    End Function

    Private Function myCompileStatus_Start() As Integer
        Dim iReturnValue As Integer = 0
        Try
            ' Replaces earlier text rather than appending, so each compile run starts its own log.
            txtCompile.Text = "Compile started " + DateTime.Now.ToString + System.Environment.NewLine
            ' Expands the lower panel of the split container, which holds the status text box,
            ' whatever state the toggle left it in.
            SplitContainer2.Panel2Collapsed = False
        Catch ex As Exception
            iReturnValue = -101
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, mcTitleBar)
        End Try

        Return iReturnValue
    End Function

    Private Function myCompileStatus_Append(sText As String) As Integer
        Dim iReturnValue As Integer = 0
        Try
            With txtCompile
                ' Each appended message ends with a newline, so consecutive calls produce one
                ' message per line.
                .Text += sText + System.Environment.NewLine
            End With
        Catch ex As Exception
            iReturnValue = -101
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, mcTitleBar)
        End Try

        Return iReturnValue
    End Function

    Private Function myToggleCompileStatusView() As Integer
        Dim iReturnValue As Integer = 0

        Try
            ' Flips the panel between hidden and shown. Compiling always reopens it through
            ' myCompileStatus_Start.
            SplitContainer2.Panel2Collapsed = Not SplitContainer2.Panel2Collapsed
        Catch ex As Exception
            iReturnValue = -101
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, mcTitleBar)
        End Try

        Return iReturnValue
    End Function
#End Region

#Region "Ending"
    Private Sub mySetTitleBar()
        Try
            If String.IsNullOrWhiteSpace(msFileName) Then
                Me.Text = mcTitleBar
            Else
                ' Only the file name is shown. Example: "Budget.ixreria - Accelerator Tool Bar Script
                ' Editor".
                Dim sFileName = IO.Path.GetFileName(msFileName)
                Me.Text = sFileName + " - " + mcTitleBar
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Asks about unsaved changes and closes the form only when the document may be dropped. When
    ''' that happens, mbChanged is already False, so the FormClosing handler's second check passes
    ''' without a second prompt.
    ''' </summary>
    Private Function myExit() As Boolean
        Dim bReturnValue As Boolean = False

        Try
            If myExitSaveChanges() Then
                Me.Close()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, mcTitleBar)
        End Try

        Return bReturnValue
    End Function

    ''' <summary>
    ''' Returns True when the current document may be dropped. That is when nothing changed, the
    ''' user answers No, or the save returns 0 and leaves no unsaved edits. Cancel returns False.
    ''' </summary>
    Private Function myExitSaveChanges() As Boolean
        Dim bReturnValue As Boolean = False

        Try
            If mbChanged Then
                Dim oReturnValue As MsgBoxResult = MsgBox("Save the changes?", MsgBoxStyle.YesNoCancel, mcTitleBar)
                If oReturnValue = MsgBoxResult.Yes Then
                    ' And evaluates both operands, so the save runs before the flag is read. The
                    ' flag still being set means the user cancelled the file dialog, refused to
                    ' overwrite or the save failed, and the exit is refused.
                    If myFileSave(False) = 0 And Not mbChanged Then
                        bReturnValue = True
                    End If
                ElseIf oReturnValue = MsgBoxResult.No Then
                    mbChanged = False
                    bReturnValue = True
                End If
            Else
                bReturnValue = True
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, mcTitleBar)
        End Try

        Return bReturnValue
    End Function
#End Region

#Region "MRUs"
    Private Sub myLoadMRU()
        Try
            ' Reallocates 20 empty slots, discarding any previous contents before the stored list
            ' is copied in.
            ReDim msMRU(miMRUmax)

            Dim sMRU As String = My.Settings.MRU
            If Not String.IsNullOrWhiteSpace(sMRU) Then
                Dim amru As String() = sMRU.Split(vbTab)
                Dim i As Integer
                Dim iMax As Integer = amru.GetUpperBound(0)
                ' Caps the copy at the array size. Example: a stored string with 25 tab-separated
                ' paths gives upper bound 24, cut to 19, so only the first 20 paths are kept.
                If iMax > miMRUmax Then
                    iMax = miMRUmax
                End If
                For i = 0 To iMax
                    msMRU(i) = amru(i)
                Next
                ' The menu is rebuilt only when a stored list exists; with an empty setting the
                ' File menu keeps its designer items only.
                myLoadMRUMenuItems()
            End If
        Catch
        End Try
    End Sub

    Private Sub myLoadMRUMenuItems()
        Try
            'Remove any current MRU items
            Dim i As Integer
            ' Walks backwards because removing an item shifts the indexes of the ones after it.
            ' Any item whose name starts with "MRU" is treated as part of the list, which covers
            ' both the separator and the path items added below.
            For i = mnuFile.DropDownItems.Count - 1 To 0 Step -1
                Dim oItem As ToolStripItem
                oItem = mnuFile.DropDownItems(i)
                If oItem.Name.StartsWith("MRU") Then
                    mnuFile.DropDownItems.Remove(oItem)
                End If
            Next

            ' Adds nothing, not even the separator, when the list is empty.
            If Not String.IsNullOrWhiteSpace(msMRU(0)) Then
                Dim oSep As New ToolStripSeparator
                oSep.Name = "MRUsep"
                mnuFile.DropDownItems.Add(oSep)

                For i = 0 To miMRUmax
                    ' Stops at the first blank slot, since the list is packed from index 0.
                    If String.IsNullOrWhiteSpace(msMRU(i)) Then
                        Exit For
                    End If
                    Dim oItem As New ToolStripMenuItem
                    oItem.Name = "MRU" + i.ToString
                    oItem.Text = msMRU(i)
                    AddHandler oItem.Click, AddressOf MRU_Clicked
                    mnuFile.DropDownItems.Add(oItem)
                Next
            End If
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Moves a path to the front of the list, persists the list and rebuilds the menu. Blank names
    ''' are ignored.
    ''' </summary>
    Private Sub myAddToRecentlyUsed(sFileName As String)
        Try
            If Not String.IsNullOrWhiteSpace(sFileName) Then
                Dim iMax As Integer = miMRUmax
                Dim i As Integer
                ' Finds how far entries must shift. It uses the first blank slot, or the slot
                ' already holding this path; if neither appears, iMax stays 19 and the oldest
                ' entry falls off. The comparison is exact, so paths differing in letter case
                ' count as different entries.
                For i = 0 To miMRUmax - 1
                    If String.IsNullOrWhiteSpace(msMRU(i)) Then
                        iMax = i
                        Exit For
                    ElseIf sFileName = msMRU(i) Then '<--Saves filename in the list, moving everything before it down
                        iMax = i
                        Exit For
                    End If
                Next

                ' Shifts entries down one slot up to iMax, then puts the path at the front.
                ' Example: with [A, B, C], adding C matches at 2, giving [C, A, B]; adding D finds
                ' a blank at 3, giving [D, A, B, C].
                For i = iMax To 1 Step -1
                    msMRU(i) = msMRU(i - 1)
                Next

                msMRU(0) = sFileName

                'Save and reload the menu items
                Dim sMRU As String = msMRU(0)
                ' Serializes entries up to the first blank, joined by tabs, which is the format
                ' myLoadMRU splits on.
                For i = 1 To miMRUmax
                    If String.IsNullOrWhiteSpace(msMRU(i)) Then
                        Exit For
                    End If
                    sMRU += vbTab + msMRU(i)
                Next
                My.Settings.MRU = sMRU

                myLoadMRUMenuItems()
            End If
        Catch
        End Try
    End Sub
#End Region

#Region "File Actions"

#Region "Open and Save"
    ''' <summary>
    ''' Clears the editor for a new document after offering to save. Returns 0 when the editor was
    ''' cleared or the user cancelled, or the save's error code, in which case nothing is cleared.
    ''' </summary>
    Private Function myFileNew() As Integer
        Dim iReturnValue As Integer = 0

        Try
            'Save any changes?
            Dim bSaveChanges As Boolean = False
            Dim bCancelled As Boolean = False
            If mbChanged Then
                Dim oReturnValue As MsgBoxResult = MsgBox("Would you like to save the changes?", MsgBoxStyle.YesNoCancel, mcTitleBar)
                ' Yes and Cancel are recorded separately; No leaves both flags False, so the edits
                ' are discarded.
                bSaveChanges = oReturnValue = MsgBoxResult.Yes
                bCancelled = oReturnValue = MsgBoxResult.Cancel
            End If

            If bSaveChanges Then
                Dim sFileName As String = ""
                If String.IsNullOrWhiteSpace(msFileName) Then
                    ' Normalizes Nothing to an empty string so the ToUpper comparison below cannot
                    ' fail on a never-saved document.
                    msFileName = ""
                    sFileName = myAskForFileNameToSave()
                Else
                    sFileName = msFileName
                End If

                If Not String.IsNullOrWhiteSpace(sFileName) Then
                    Dim bAllOk As Boolean = True
                    ' Re-saving under the current name (case-insensitive) skips the overwrite
                    ' prompt; only a different, newly chosen file gets asked about.
                    If Not sFileName.ToUpper = msFileName.ToUpper Then
                        bAllOk = myAskToOverwrite(sFileName)
                    End If
                    If bAllOk Then
                        iReturnValue = myDoSave(sFileName)
                    End If
                End If
                ' A successful save clears mbChanged. If it is still set, the dialog was
                ' cancelled, overwrite was refused or the save failed, and the clear below is
                ' skipped so the edits survive.
                bCancelled = mbChanged
            End If

            If iReturnValue = 0 And Not bCancelled Then
                ' Setting the text boxes raises TextChanged and sets mbChanged again, which is why
                ' the flag is cleared only after all fields are reset.
                msFileName = ""
                txtTitle.Text = ""
                txtDesc.Text = ""
                txtVars.Text = ""
                txtCode.Text = ""
                txtCompile.Text = ""
                msAuthor = ""
                msCopyright = ""
                msURL = ""
                msEmail = ""
                msVersion = ""
                msReleaseDate = ""
                msPassword = ""
                mbChanged = False
                mySetTitleBar()
            End If
        Catch ex As Exception
            iReturnValue = -101
            MsgBox("Error Saving File: " + ex.ToString, MsgBoxStyle.OkOnly, mcTitleBar)
        End Try

        Return iReturnValue
    End Function

    ''' <summary>
    ''' Opens a script, from the given path or from a file dialog when the path is blank, after
    ''' offering to save current edits. It then checks any stored password, loads all fields and
    ''' records the file as recently used. Each stage runs only while the result is 0 and nothing
    ''' was cancelled.
    ''' </summary>
    Private Function myFileOpen(Optional sOpenFileName As String = "") As Integer
        Dim iReturnValue As Integer = 0
        Dim sErrorDescription As String = ""

        Try
            'Save any changes?
            Dim bSaveChanges As Boolean = False
            Dim bCancelled As Boolean = False
            If mbChanged Then
                Dim oReturnValue As MsgBoxResult = MsgBox("Would you like to save the changes?", MsgBoxStyle.YesNoCancel, mcTitleBar)
                bSaveChanges = oReturnValue = MsgBoxResult.Yes
                bCancelled = oReturnValue = MsgBoxResult.Cancel
            End If

            Dim oScriptFile As IxreriaScriptFile

            If bSaveChanges Then
                Dim sFileName As String = ""
                If String.IsNullOrWhiteSpace(msFileName) Then
                    msFileName = ""
                    sFileName = myAskForFileNameToSave()
                Else
                    sFileName = msFileName
                End If

                If Not String.IsNullOrWhiteSpace(sFileName) Then
                    Dim bAllOk As Boolean = True
                    If Not sFileName.ToUpper = msFileName.ToUpper Then
                        bAllOk = myAskToOverwrite(sFileName)
                    End If
                    If bAllOk Then
                        iReturnValue = myDoSave(sFileName)
                    End If
                End If
                ' As in myFileNew, a save that did not clear the dirty flag counts as a cancel, so
                ' the current document is not replaced.
                bCancelled = mbChanged
            End If

            If iReturnValue = 0 And Not bCancelled Then
                If String.IsNullOrWhiteSpace(sOpenFileName) Then
                    sOpenFileName = myAskForFileNameToOpen()
                    ' Closing the open dialog without a choice yields an empty name and ends the
                    ' operation quietly with return value 0.
                    bCancelled = String.IsNullOrWhiteSpace(sOpenFileName)
                End If
            End If

            ' The script object exists only when the earlier stages passed. The later stages test
            ' the same condition, so they never touch it while it is Nothing.
            oScriptFile = Nothing

            If iReturnValue = 0 And Not bCancelled Then
                oScriptFile = New IxreriaScriptFile
                With oScriptFile
                    .ScriptFileName = sOpenFileName
                    iReturnValue = .OpenFile()
                    If Not iReturnValue = 0 Then
                        sErrorDescription = .ErrorDescription
                    End If
                End With

            End If

            If iReturnValue = 0 And Not bCancelled Then
                ' A file with a non-blank stored password requires the user to type it. A blank
                ' entry cancels, and the match ignores case, so "Secret" and "SECRET" both open.
                If Not String.IsNullOrWhiteSpace(oScriptFile.Password) Then
                    Dim sPassword As String = myInputPassword()
                    bCancelled = String.IsNullOrWhiteSpace(sPassword)
                    If Not bCancelled Then
                        bCancelled = Not oScriptFile.Password.Equals(sPassword, StringComparison.InvariantCultureIgnoreCase)
                        If bCancelled Then
                            MsgBox("Incorrect password.", MsgBoxStyle.OkOnly, mcTitleBar)
                        End If
                    End If
                End If
            End If

            If iReturnValue = 0 And Not bCancelled Then
                With oScriptFile
                    msFileName = sOpenFileName
                    txtTitle.Text = .Title
                    txtDesc.Text = .Description
                    ' The variable and code sections are stored as line arrays and joined with
                    ' newlines here, mirroring the Lines arrays used when saving.
                    txtVars.Text = String.Join(System.Environment.NewLine, .VariableSection)
                    txtCode.Text = String.Join(System.Environment.NewLine, .CodeSection)
                    txtCompile.Text = ""
                    msAuthor = .Author
                    msCopyright = .Copyright
                    msURL = .URL
                    msEmail = .Email
                    msVersion = .Version
                    msReleaseDate = .ReleaseDate
                    msPassword = .Password
                End With
                ' Cleared after the text boxes are filled, because their TextChanged handlers have
                ' just set it.
                mbChanged = False
                mySetTitleBar()
            End If

            If iReturnValue = 0 And Not bCancelled Then
                myAddToRecentlyUsed(msFileName)
            End If

        Catch ex As Exception
            iReturnValue = -101
            sErrorDescription = ex.ToString
        Finally
            ' Reports only real failures. Cancelling at any stage leaves the code at 0 and shows
            ' no message.
            If Not iReturnValue = 0 Then
                MsgBox("Error Saving File: " + sErrorDescription, MsgBoxStyle.OkOnly, mcTitleBar)
            End If
        End Try

        Return iReturnValue
    End Function

    ''' <summary>
    ''' Shows the password dialog modally and returns what was typed, or an empty string if the
    ''' dialog fails.
    ''' </summary>
    Private Function myInputPassword() As String
        Dim sReturnValue As String = ""
        Dim iReturnValue As Integer = 0
        Dim sErrorDescription As String = ""

        Try
            Using frmPassword As New frmPassword
                frmPassword.SetupForm()
                frmPassword.ShowDialog(Me)
                sReturnValue = frmPassword.Password
            End Using
        Catch ex As Exception
            iReturnValue = -101
            sErrorDescription = ex.ToString
        Finally
            If Not iReturnValue = 0 Then
                MsgBox("Error Saving File: " + sErrorDescription, MsgBoxStyle.OkOnly, mcTitleBar)
            End If
        End Try

        Return sReturnValue
    End Function

    ''' <summary>
    ''' Saves when forced or when there are unsaved edits; otherwise it returns 0 without doing
    ''' anything. The current file name is reused and a name is asked for only for a never-saved
    ''' document. Returns 0, a myDoSave code, or -101.
    ''' </summary>
    Private Function myFileSave(bForceSave As Boolean) As Integer
        Dim iReturnValue As Integer = 0

        Try
            If bForceSave Or mbChanged Then
                Dim sFileName As String = ""
                If String.IsNullOrWhiteSpace(msFileName) Then
                    msFileName = ""
                    sFileName = myAskForFileNameToSave()
                Else
                    sFileName = msFileName
                End If

                If Not String.IsNullOrWhiteSpace(sFileName) Then
                    Dim bAllOk As Boolean = True
                    If Not sFileName.ToUpper = msFileName.ToUpper Then
                        bAllOk = myAskToOverwrite(sFileName)
                    End If
                    If bAllOk Then
                        iReturnValue = myDoSave(sFileName)
                    End If
                End If
            End If
        Catch ex As Exception
            iReturnValue = -101
            MsgBox("Error Saving File: " + ex.ToString, MsgBoxStyle.OkOnly, mcTitleBar)
        End Try

        Return iReturnValue
    End Function

    ''' <summary>
    ''' Always asks for a name, even for an unchanged document. A successful save switches the
    ''' editor to the new file name through myDoSave.
    ''' </summary>
    Private Function myFileSaveAs() As Integer
        Dim iReturnValue As Integer = 0

        Try
            Dim sFileName As String = ""
            sFileName = myAskForFileNameToSave()

            If Not String.IsNullOrWhiteSpace(sFileName) Then
                Dim bAllOk As Boolean = True
                ' msFileName may still be Nothing here, because this path does not normalize it,
                ' hence the fallback to an empty string. Choosing the current file again skips the
                ' overwrite prompt.
                If Not sFileName.ToUpper = If(msFileName, "").ToUpper Then
                    bAllOk = myAskToOverwrite(sFileName)
                End If
                If bAllOk Then
                    iReturnValue = myDoSave(sFileName)
                End If
            End If
        Catch ex As Exception
            iReturnValue = -101
            MsgBox("Error Saving File: " + ex.ToString, MsgBoxStyle.OkOnly, mcTitleBar)
        End Try

        Return iReturnValue
    End Function

    ''' <summary>
    ''' Returns True when the target file does not exist yet or the user agrees to replace it. A
    ''' blank name, a missing folder or an exception reports the problem and returns False.
    ''' </summary>
    Private Function myAskToOverwrite(sFileName As String) As Boolean
        Dim bReturnValue As Boolean = False
        Dim sErrorDescription As String = ""

        Try
            If String.IsNullOrWhiteSpace(sFileName) Then
                sErrorDescription = "No file name is given."
            ElseIf Not IO.Directory.Exists(IO.Path.GetDirectoryName(sFileName)) Then
                sErrorDescription = "The path for the selected file does not exist."
            ElseIf Not IO.File.Exists(sFileName) Then
                bReturnValue = True
            Else
                Dim oReturnValue As MsgBoxResult = MsgBox("The file already exists. Replace the existing file?", MsgBoxStyle.YesNo, mcTitleBar)

                If oReturnValue = MsgBoxResult.Yes Then
                    bReturnValue = True
                End If
            End If
        Catch ex As Exception
            bReturnValue = False
            sErrorDescription = ex.ToString
        Finally
            If Not String.IsNullOrWhiteSpace(sErrorDescription) Then
                MsgBox("Unable to save the file:" + System.Environment.NewLine + sErrorDescription, MsgBoxStyle.OkOnly, mcTitleBar)
            End If
        End Try

        Return bReturnValue
    End Function

    Private Function myAskForFileNameToSave() As String
        Dim sReturnValue As String = ""

        Try
            With New SaveFileDialog
                .Filter = "Script Files|*.ixreria|All Files|*.*"
                .Title = "Save the Script"
                ' The dialog result is not checked. A new dialog's FileName stays empty after
                ' Cancel, so an empty string signals the cancel to callers.
                .ShowDialog(Me)
                sReturnValue = .FileName
                If Not String.IsNullOrWhiteSpace(sReturnValue) Then
                    ' Adds the script extension when it is missing. Example: "Budget.txt" becomes
                    ' "Budget.txt.ixreria".
                    If Not sReturnValue.EndsWith(".ixreria", StringComparison.CurrentCultureIgnoreCase) Then
                        sReturnValue += ".ixreria"
                    End If
                End If
            End With
        Catch
            sReturnValue = ""
        End Try

        Return sReturnValue
    End Function

    Private Function myAskForFileNameToOpen() As String
        Dim sReturnValue As String = ""

        Try
            With New OpenFileDialog
                .Filter = "Script Files|*.ixreria|All Files|*.*"
                .Title = "Open a Script File"
                ' As in the save dialog, cancelling leaves FileName empty, which callers treat as
                ' cancelled.
                .ShowDialog(Me)
                sReturnValue = .FileName
            End With
        Catch
            sReturnValue = ""
        End Try

        Return sReturnValue
    End Function

    ''' <summary>
    ''' Writes the editor contents to the given path. Returns 0 on success, -103 for a blank name,
    ''' -104 when the folder is missing, -102 on an exception, or the script file's own nonzero
    ''' result, and shows a message for each failure.
    ''' </summary>
    Private Function myDoSave(sFileName As String) As Integer
        Dim iReturnValue As Integer = 0
        Dim sErrorDescription As String = ""

        Try
            If String.IsNullOrWhiteSpace(sFileName) Then
                sErrorDescription = "No file name is given."
                iReturnValue = -103
            ElseIf Not IO.Directory.Exists(IO.Path.GetDirectoryName(IO.Path.GetFullPath(sFileName))) Then
                sErrorDescription = "The path for the selected file does not exist."
                iReturnValue = -104
            End If

            If iReturnValue = 0 Then
                With New IxreriaScriptFile
                    .ScriptFileName = sFileName
                    ' Title and description are trimmed on save, so surrounding blanks and blank
                    ' lines do not survive a save and reopen.
                    .Title = txtTitle.Text.Trim
                    .Description = txtDesc.Text.Trim
                    .VariableSection = txtVars.Lines
                    .CodeSection = txtCode.Lines
                    .Author = msAuthor
                    .Copyright = msCopyright
                    .URL = msURL
                    .Email = msEmail
                    .Version = msVersion
                    .ReleaseDate = msReleaseDate
                    .Password = msPassword
                    iReturnValue = .SaveFile()
                    If Not iReturnValue = 0 Then
                        sErrorDescription = .ErrorDescription
                    Else
                        ' Only a successful save adopts the name as the current document and
                        ' clears the dirty flag. Save As relies on this to switch files, and the
                        ' New, Open and exit paths read the cleared flag.
                        msFileName = sFileName
                        mbChanged = False
                        mySetTitleBar()
                    End If
                End With
            End If

            If iReturnValue = 0 Then
                myAddToRecentlyUsed(msFileName)
            End If

        Catch ex As Exception
            iReturnValue = -102
            sErrorDescription = ex.ToString
        Finally
            If Not String.IsNullOrWhiteSpace(sErrorDescription) Then
                MsgBox("Unable to save the file:" + System.Environment.NewLine + sErrorDescription, MsgBoxStyle.OkOnly, mcTitleBar)
            End If
        End Try

        Return iReturnValue
    End Function
#End Region

#Region "Properties"
    ''' <summary>
    ''' Edits the document metadata in a modal dialog. Values are copied back, and the document
    ''' marked changed, only when the dialog reports it was saved; closing it any other way leaves
    ''' the fields as they were. Returns 0, the dialog's SetupForm code, or -102.
    ''' </summary>
    Private Function myProperties() As Integer
        Dim iReturnValue As Integer = 0
        Dim sErrorDescription As String = ""

        Try

            Using oprop As New frmCSFileProperties
                With oprop
                    .Author = msAuthor
                    .Copyright = msCopyright
                    .URL = msURL
                    .Email = msEmail
                    .Version = msVersion
                    .ReleaseDate = msReleaseDate
                    .Password = msPassword
                    iReturnValue = .SetupForm()
                    If Not iReturnValue = 0 Then
                        sErrorDescription = .ErrorDescription
                    Else
                        .ShowDialog(Me)
                        If .Saved Then
                            msAuthor = .Author
                            msCopyright = .Copyright
                            msURL = .URL
                            msEmail = .Email
                            msVersion = .Version
                            msReleaseDate = .ReleaseDate
                            msPassword = .Password
                            mbChanged = True
                        End If
                    End If
                End With
            End Using

        Catch ex As Exception
            iReturnValue = -102
            sErrorDescription = ex.ToString
        Finally
            If Not String.IsNullOrWhiteSpace(sErrorDescription) Then
                MsgBox("Unable to process the properties:" + System.Environment.NewLine + sErrorDescription, MsgBoxStyle.OkOnly, mcTitleBar)
            End If
        End Try

        Return iReturnValue
    End Function
#End Region

#End Region

#Region "Form Actions"
    Private Sub frmCSEditor_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Only user-initiated closes are checked, and cancelling the save prompt keeps the
            ' window open. Other close reasons, such as system shutdown, close without prompting.
            If e.CloseReason = CloseReason.UserClosing Then
                e.Cancel = Not myExitSaveChanges()
            End If
        Catch
        End Try
    End Sub

    Private Sub frmCSEditor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Icon = My.Resources.ico101

            ' The recent-file array is allocated here, which must happen before any open or save
            ' can add to it.
            myLoadMRU()

            ' Only the first command-line argument is considered because of the Exit For. It is
            ' opened only when it names an existing file; any other argument is ignored.
            For Each sArg As String In My.Application.CommandLineArgs
                If Not sArg Is Nothing Then
                    If IO.File.Exists(sArg) Then
                        myFileOpen(sArg)
                    End If
                End If

                Exit For
            Next
        Catch
        End Try
    End Sub

#Region "Help"
    Private Sub mnuSupport_Click(sender As Object, e As EventArgs) Handles mnuSupport.Click
        Try
            System.Diagnostics.Process.Start("https://support.example/topic/280486da33a74a998e78c4e9234b97c1")
        Catch
        End Try
    End Sub

    Private Sub mnuAbout_Click(sender As Object, e As EventArgs) Handles mnuAbout.Click
        Try
            Dim sMsg As String = "Office Accelerator" + System.Environment.NewLine + mcTitleBar + System.Environment.NewLine + System.Environment.NewLine
            sMsg += "Version " + My.Application.Info.Version.ToString + System.Environment.NewLine + System.Environment.NewLine
            sMsg += "Copyright © 2013-" + Now.Year.ToString() + " by" + System.Environment.NewLine + "Sample Software, Inc." + System.Environment.NewLine + "Anytown, ST" + System.Environment.NewLine + "All rights reserved."
            MsgBox(sMsg, MsgBoxStyle.OkOnly, mcTitleBar)
        Catch ex As Exception

        End Try
    End Sub
#End Region

#End Region

#Region "Command List"
    ''' <summary>
    ''' Held in a field so one command list window is created once and reused. WithEvents allows its
    ''' CommandClicked event to be handled below.
    ''' </summary>
    Private WithEvents mCommandListForm As frmCommandList

    Private Sub tsbtnCommands_Click(sender As Object, e As EventArgs) Handles tsbtnCommands.Click
        Try
            ' The window is set up only on first use; later clicks just show it and bring it to
            ' the front.
            If mCommandListForm Is Nothing Then
                mCommandListForm = New frmCommandList
                mCommandListForm.SetupForm()
            End If

            mCommandListForm.Show()
            mCommandListForm.Activate()

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub mCommandListForm_CommandClicked() Handles mCommandListForm.CommandClicked
        Try
            ' The selected command is trimmed, and nothing is inserted when it is empty.
            Dim sText As String = mCommandListForm.SelectedCommand.Trim
            If Not String.IsNullOrEmpty(sText) Then
                Me.Activate()
                Dim selStart As Integer = txtCode.SelectionStart
                ' Inserts at the caret without removing any selected text. Replacing Text raises
                ' TextChanged, which marks the document changed.
                txtCode.Text = txtCode.Text.Insert(selStart, sText)
                ' Moves the caret past the inserted text. Example: caret at 10 and a
                ' four-character command put the caret at 14.
                txtCode.SelectionStart = selStart + sText.Length
                txtCode.Focus()
                txtCode.ScrollToCaret()
            End If

        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
