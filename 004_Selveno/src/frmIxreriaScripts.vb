Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' Dialog for picking a script. The caller runs SetupForm, shows the form, then reads ScriptToRun,
''' where an empty string means nothing is to be run.
''' </summary>
Public Class frmIxreriaScripts
    Private Const mcTitle As String = "Accelerator Tool Bar"

    ''' <summary>
    ''' Used to hold the result of the last call to SetupForm/
    ''' </summary>
    ''' <remarks></remarks>
    Public Property ErrorDescription As String
    Public Property ScriptToRun As String
    Private mScriptFiles As IxreriaScriptFiles

    ''' <summary>
    ''' Must be run before showing the form. Inits the form for use.
    ''' </summary>
    ''' <returns>Always 0.</returns>
    ''' <remarks></remarks>
    Public Function SetupForm() As Integer
        Try
            Me.ErrorDescription = ""
            Me.Icon = My.Resources.ico101
            ' Cleared here so that closing the form any way other than myRun reports nothing to
            ' run.
            ScriptToRun = ""

            myGetScripts()
            ' The stored last script is matched against each item's key, while myRun stores
            ' ScriptFileName, so the preselection works only while the two agree.
            myLoadListbox(My.Settings.LastIxreriaScript)

        Catch ex As Exception
            ' Errors are shown to the user, not returned; the function has no Return, so it always
            ' gives 0.
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, mcTitle)
        End Try

    End Function

    ''' <summary>
    ''' Loads the ListBox with the given files.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub myLoadListbox(Optional ByVal sDefaultScript As String = Nothing)
        Try
            Me.ListBox1.Items.Clear()
            If mScriptFiles IsNot Nothing Then
                For Each oScriptFile As IxreriaScriptFile In mScriptFiles
                    Dim sName As String = oScriptFile.Title.Trim
                    If String.IsNullOrWhiteSpace(sName) Then
                        sName = System.IO.Path.GetFileNameWithoutExtension(oScriptFile.ScriptFileName)
                    End If

                    ' ListBox1 is Sorted, so the display order differs from the collection order.
                    ' Each item carries its key so that lookups never depend on the list index.
                    Me.ListBox1.Items.Add(New AccListBoxItem(sName, oScriptFile.Key))
                Next
                ' See if we need to set the default
                If Not String.IsNullOrWhiteSpace(sDefaultScript) AndAlso Me.ListBox1.Items.Count > 0 Then
                    For Each oListBoxItem As AccListBoxItem In Me.ListBox1.Items
                        If oListBoxItem.ItemKey.Equals(sDefaultScript, StringComparison.CurrentCultureIgnoreCase) Then
                            ' Setting SelectedItem raises SelectedIndexChanged, which fills the
                            ' details box for the preselected script.
                            Me.ListBox1.SelectedItem = oListBoxItem
                            Exit For
                        End If
                    Next
                End If
            End If
            ' Turn off the buttons if need be.
            Dim bItemsFound As Boolean = Me.ListBox1.Items.Count > 0
            ' Run, Remove and Edit need a selection, so they are off on an empty list; Find and
            ' New stay on.
            Me.btnRun.Enabled = bItemsFound
            Me.btnRemove.Enabled = bItemsFound
            Me.btnEdit.Enabled = bItemsFound

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, mcTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Double click on a script to run it.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e">Ignored</param>
    ''' <remarks>Handles ListBox1.DoubleClick</remarks>
    Private Sub ListBox1_DoubleClick(sender As Object, e As EventArgs) Handles ListBox1.DoubleClick
        ' False, so a double click on empty space shows no message.
        myRun(False)
    End Sub

    ''' <summary>
    ''' Run the selected script.
    ''' </summary>
    ''' <param name="sender">ignored.</param>
    ''' <param name="e">ignored.</param>
    ''' <remarks>Handles btnRun.Click</remarks>
    Private Sub btnRun_Click(sender As Object, e As EventArgs) Handles btnRun.Click
        myRun(True)
    End Sub

    ''' <summary>
    ''' Run the selected file, setting a message if bMsgOnNoSelection is True.
    ''' </summary>
    ''' <param name="bMsgOnNoSelection"></param>
    ''' <remarks></remarks>
    Private Sub myRun(ByVal bMsgOnNoSelection As Boolean)
        Try
            Dim oScriptFile As IxreriaScriptFile
            oScriptFile = mySelectedFile(bMsgOnNoSelection)
            If oScriptFile IsNot Nothing Then
                Me.ScriptToRun = oScriptFile.ScriptFileName
                ' Remembered so that the next SetupForm preselects this script.
                My.Settings.LastIxreriaScript = oScriptFile.ScriptFileName
                Me.Close()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, mcTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the close button on the form.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e">Ignored</param>
    ''' <remarks>Handles btnClose.Click;</remarks>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' Empty tells the caller that nothing is to be run.
        Me.ScriptToRun = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' Removes the selected script from the list after confirmation.
    ''' </summary>
    ''' <param name="sender">Ignored</param>
    ''' <param name="e">Ignored</param>
    ''' <remarks>Handles btnRemove.Click</remarks>
    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        Try
            Dim oScriptFile As IxreriaScriptFile
            oScriptFile = mySelectedFile(True)
            ' AndAlso means the confirmation is asked only when there is a valid selection.
            If oScriptFile IsNot Nothing AndAlso MsgBox("Are you sure you want to remove the selected file?", MsgBoxStyle.YesNo, mcTitle) = MsgBoxResult.Yes Then
                mScriptFiles.Remove(oScriptFile.Key)
                myLoadListbox()
                ' Saved at once, so the removal persists even if the dialog is closed without
                ' running.
                mySaveScripts()
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, mcTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Handles loading the script form from the browser if a file is selected.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function myAskForFileNameToOpen() As String
        Dim sFileName As String = ""
        Try
            Using oOpenFileDialog As New OpenFileDialog()
            oOpenFileDialog.Filter = "Script Files|*.ixreria|All Files|*.*"
            oOpenFileDialog.Title = "Select a Script File"

            ' The result is not checked. On Cancel, FileName stays empty, which btnFind_Click
            ' treats as no file.
            oOpenFileDialog.ShowDialog(Me)
            sFileName = oOpenFileDialog.FileName
            End Using

        Catch
            ' Any failure also gives "", so callers need only a blank check.
            sFileName = ""
        End Try

        Return sFileName

    End Function

    ''' <summary>
    ''' Find a file on disk
    ''' </summary>
    ''' <param name="sender">Ignored</param>
    ''' <param name="e">Ignored</param>
    ''' <remarks>Handles btnFind.Click;</remarks>
    Private Sub btnFind_Click(sender As Object, e As EventArgs) Handles btnFind.Click
        Try
            Dim sFileName As String = myAskForFileNameToOpen()
            If Not String.IsNullOrWhiteSpace(sFileName) Then
                Dim oScriptFile As New IxreriaScriptFile
                With oScriptFile
                    .ScriptFileName = sFileName
                    ' OpenFile gives 0 on success; anything else leaves the reason in
                    ' ErrorDescription.
                    If .OpenFile() <> 0 Then
                        MsgBox(.ErrorDescription, MsgBoxStyle.OkOnly, mcTitle)
                    ElseIf Not mScriptFiles.IsKeyValid(oScriptFile.ScriptFileName) Then
                        mScriptFiles.Add(oScriptFile)
                        myLoadListbox()
                        mySaveScripts()
                    End If
                End With
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, mcTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Asks if the user wants to create a new file, and if so will open the editor.
    ''' </summary>
    ''' <param name="sender">Ignored</param>
    ''' <param name="e">Ignored</param>
    ''' <remarks>Handles btnNew.Click</remarks>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Try
            ' A new script is not added to the list here; the user must load it with Find
            ' afterwards.
            If MsgBox("After you create a new script, you must use the 'Find' button to load the script into the Accelerator Tool Bar.", MsgBoxStyle.OkCancel, mcTitle) = MsgBoxResult.Ok Then
                If myLaunchEditor("") = 0 Then
                    ' The form closes with ScriptToRun still empty, so nothing is run.
                    Me.Close()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, mcTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the selected script in the editor.
    ''' </summary>
    ''' <param name="sender">Ignored</param>
    ''' <param name="e">Ignored</param>
    ''' <remarks>Handles btnEdit.Click</remarks>
    Private Sub btnEdit_Click(sender As Object, e As EventArgs) Handles btnEdit.Click
        Try
            Dim oScriptFileToEdit As IxreriaScriptFile
            oScriptFileToEdit = mySelectedFile(True)
            If oScriptFileToEdit IsNot Nothing Then
                If myLaunchEditor(oScriptFileToEdit.ScriptFileName) = 0 Then
                    ' Editing
                    Me.Close()
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, mcTitle)
        End Try
    End Sub

    ''' <summary>
    ''' Launches the Editor
    ''' </summary>
    ''' <param name="sFile">File to open, or empty for none</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function myLaunchEditor(ByVal sFile As String) As Integer
        ' 0 when the editor was started, -101 when csedit.exe is missing, -1 when it fails to start.
        Dim iAns As Integer = 0
        Try
            ' The editor is expected in the same folder as the application.
            Dim sFileName As String = IO.Path.Combine(My.Application.Info.DirectoryPath, "csedit.exe")
            If IO.File.Exists(sFileName) Then
                ' We are good, start it up

                If Not String.IsNullOrWhiteSpace(sFile) AndAlso IO.File.Exists(sFile) Then
                    ' We want to edit a particular file
                    Dim p As New System.Diagnostics.ProcessStartInfo
                    p.FileName = sFileName
                    ' Quoted so a path with spaces, e.g. C:\My Scripts\a.ixreria, reaches the editor
                    ' as one argument.
                    p.Arguments = """" & sFile & """"
                    System.Diagnostics.Process.Start(p)
                Else
                    ' With no file, or a file that no longer exists, the editor starts empty.
                    System.Diagnostics.Process.Start(sFileName)
                End If
            Else
                MsgBox("The editor could not be found." & Environment.NewLine & Environment.NewLine & sFileName, MsgBoxStyle.OkOnly, mcTitle)
                iAns = -101
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, mcTitle)
            iAns = -1
        End Try
        Return iAns
    End Function

    ''' <summary>
    ''' Finds the file selected in the listbox, if there is one.
    ''' </summary>
    ''' <returns>Nothing if no selection.</returns>
    ''' <remarks></remarks>
    Private Function mySelectedFile(ByVal bMsgOnNoSelection As Boolean) As IxreriaScriptFile
        Dim oAns As IxreriaScriptFile = Nothing
        Try
            ' Make sure we have something selected
            If Me.ListBox1.SelectedItem IsNot Nothing Then
                ' and that it still exists in the collection
                Dim oLbItem As AccListBoxItem
                ' Every item is an AccListBoxItem, as myLoadListbox adds only those.
                oLbItem = DirectCast(Me.ListBox1.SelectedItem, AccListBoxItem)
                ' Looked up by key rather than by index, because the sorted list order does not
                ' match the collection order.
                If mScriptFiles.IsKeyValid(oLbItem.ItemKey) Then
                    ' Note, this prevents the wrong file being selected, as it could be if deleted.
                    oAns = mScriptFiles.ItemByKey(oLbItem.ItemKey)
                End If
            End If
            If oAns Is Nothing Then
                If bMsgOnNoSelection Then
                    MsgBox("You must make a selection.", MsgBoxStyle.OkOnly, mcTitle)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, mcTitle)
        End Try
        Return oAns
    End Function


    Private Sub mySaveScripts()
        Try
            ' Stays Nothing for an empty list, so the serializer writes a nil element rather than
            ' an empty array.
            Dim aScripts() As String = Nothing
            If mScriptFiles.Count > 0 Then
                ReDim aScripts(mScriptFiles.Count - 1)
                For i As Integer = 0 To mScriptFiles.Count - 1
                    aScripts(i) = mScriptFiles.ItemByIndex(i).ScriptFileName
                Next
            End If
            ' Only file names are stored; titles and details are read again from each file when
            ' loading.
            Dim x As XmlSerializer = New XmlSerializer(GetType(String()))
            Using writer As New StringWriter()
                x.Serialize(writer, aScripts)
                My.Settings.IxreriaScripts = writer.ToString
                writer.Close()
            End Using
            My.Settings.Save()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Has no Return, so it always gives 0. Failures are discarded silently and show only as a
    ''' shorter list.
    ''' </summary>
    Private Function myGetScripts() As Integer
        Try
            Me.ErrorDescription = ""
            ' A fresh collection each time, so loading replaces the list rather than merging into
            ' it.
            mScriptFiles = New IxreriaScriptFiles
            Dim sScripts As String = My.Settings.IxreriaScripts
            If Not String.IsNullOrWhiteSpace(sScripts) Then
                Dim aScripts() As String = Nothing

                Dim x As XmlSerializer = New XmlSerializer(GetType(String()))
                Using reader As New StringReader(sScripts)

                    aScripts = DirectCast(x.Deserialize(reader), String())
                    reader.Close()
                End Using
                ' Reading a saved empty list ends in the silent catch below, which leaves
                ' mScriptFiles empty, the same as having no setting.
                For i As Integer = 0 To aScripts.GetUpperBound(0)
                    ' Missing or unreadable files are dropped. The next mySaveScripts writes only
                    ' what loaded, so they leave the setting too.
                    If Not String.IsNullOrWhiteSpace(aScripts(i)) AndAlso IO.File.Exists(aScripts(i)) Then
                        Dim oScriptFile As New IxreriaScriptFile
                        oScriptFile.ScriptFileName = aScripts(i)
                        ' Duplicate stored names are skipped; the first one wins.
                        If oScriptFile.OpenFile() = 0 AndAlso
                            Not mScriptFiles.IsKeyValid(oScriptFile.ScriptFileName) Then
                            mScriptFiles.Add(oScriptFile)
                        End If
                    End If
                Next
            End If

        Catch ex As Exception

        End Try
    End Function

    Private Sub ListBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox1.SelectedIndexChanged
        Try
            Dim oScriptFile As IxreriaScriptFile
            oScriptFile = mySelectedFile(False)
            If oScriptFile IsNot Nothing Then
                Dim sDescription As String = oScriptFile.Description
                ' Each part gets its label and newline only when it is not empty, so blank fields
                ' leave no empty lines. The description alone is followed by a blank line.
                If sDescription.Length > 0 Then
                    sDescription = sDescription & Environment.NewLine & Environment.NewLine
                End If

                Dim sCopyright As String = oScriptFile.Copyright
                If sCopyright.Length > 0 Then
                    sCopyright = sCopyright & Environment.NewLine
                End If

                Dim sAuthor As String = oScriptFile.Author
                If sAuthor.Length > 0 Then
                    sAuthor = "Author: " & sAuthor & Environment.NewLine
                End If

                Dim sURL As String = oScriptFile.URL
                If sURL.Length > 0 Then
                    sURL = "Website: " & sURL & Environment.NewLine
                End If

                Dim sEmail As String = oScriptFile.Email
                If sEmail.Length > 0 Then
                    sEmail = "Email: " & sEmail & Environment.NewLine
                End If

                Dim sVersion As String = oScriptFile.Version
                If sVersion.Length > 0 Then
                    sVersion = "Version " & sVersion & Environment.NewLine
                End If

                Dim sReleaseDate As String = oScriptFile.ReleaseDate
                If sReleaseDate.Length > 0 Then
                    sReleaseDate = "Released " & sReleaseDate & Environment.NewLine
                End If

                ' E.g. Description "Sorts rows", Author "Ann", Version "2" gives "Sorts rows", a
                ' blank line, "Author: Ann", then "Version 2".
                Me.TextBox1.Text = sDescription & sCopyright & sAuthor & sURL & sEmail & sVersion & sReleaseDate

            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
