Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' Drives the editor form's own file, password and compile code (its private members, as the
' menu handlers call them). The forms need a display: run under xvfb-run.
Public Class EditorFileTests
    Inherits TempFolderTests

    ''' <summary>
    ''' Each test builds its editor here, so opening and saving always find the recent-files list in
    ''' place; the tests call the editor's private handlers directly instead of going through its
    ''' menus.
    ''' </summary>
    Private Shared Function NewEditor() As csedit.frmCSEditor
        Dim ed As New csedit.frmCSEditor
        ' The Load event allocates the recent-files list before any open or save.
        CallPrivate(ed, "myLoadMRU")
        Return ed
    End Function

    ''' <summary>
    ''' Writes a private instance field by reflection; unlike Member it looks only at fields, and a
    ''' wrong name makes GetField return Nothing, so SetValue throws a NullReferenceException.
    ''' </summary>
    Private Shared Sub SetField(o As Object, sName As String, value As Object)
        o.GetType().GetField(sName, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(o, value)
    End Sub

    ''' <summary>
    ''' Saves a five-line script to the test's own temp folder and returns its path; the editor is
    ''' disposed before returning, so every check must reopen the file in a fresh editor.
    ''' </summary>
    Private Function SaveDemo(sPassword As String) As String
        Dim sFile As String = Path.Combine(msDir, "demo.ixreria")
        Using ed As csedit.frmCSEditor = NewEditor()
            Member(Of TextBox)(ed, "txtTitle").Text = "Demo"
            Member(Of TextBox)(ed, "txtDesc").Text = "Counts to three"
            Member(Of TextBox)(ed, "txtVars").Text = "STRING MSG" & Environment.NewLine & "INTEGER I"
            Member(Of TextBox)(ed, "txtCode").Text = "ASSIGN I, 0" & Environment.NewLine & "LABEL Top" & Environment.NewLine & "ADD I, I, 1" & Environment.NewLine & "GOTO_IF_LT Top, I, 3" & Environment.NewLine & "END"
            SetField(ed, "msAuthor", "Ann")
            SetField(ed, "msVersion", "1.2")
            SetField(ed, "msPassword", sPassword)
            ' myDoSave returns 0 on success, and the author, version and password fields set just
            ' above go into the file with the text boxes, as the open test reads them back.
            Assert.Equal(0, CInt(CallPrivate(ed, "myDoSave", sFile)))
        End Using
        Return sFile
    End Function

    <Fact>
    Public Sub SavedScriptOpensInANewEditorWithItsSectionsAndProperties()
        Dim sFile As String = SaveDemo("")
        ' The file is the encoded script, not its plain text.
        Assert.DoesNotContain("CODE_START", File.ReadAllText(sFile))

        Using ed As csedit.frmCSEditor = NewEditor()
            Assert.Equal(0, CInt(CallPrivate(ed, "myFileOpen", sFile)))
            Assert.Equal("Demo", Member(Of TextBox)(ed, "txtTitle").Text)
            Assert.Equal("Counts to three", Member(Of TextBox)(ed, "txtDesc").Text)
            Assert.Equal({"STRING MSG", "INTEGER I"}, Member(Of TextBox)(ed, "txtVars").Lines)
            Assert.Equal(5, Member(Of TextBox)(ed, "txtCode").Lines.Length)
            ' Lines is zero-based, so index 3 is the fourth saved line, the GOTO_IF_LT one.
            Assert.Equal("GOTO_IF_LT Top, I, 3", Member(Of TextBox)(ed, "txtCode").Lines(3))
            Assert.Equal("Ann", Member(Of String)(ed, "msAuthor"))
            Assert.Equal("1.2", Member(Of String)(ed, "msVersion"))
            Assert.Equal(sFile, Member(Of String)(ed, "msFileName"))
            ' After the open, mbChanged is False, so filling the text boxes from the file does not
            ' count as an unsaved edit.
            Assert.False(Member(Of Boolean)(ed, "mbChanged"))
            ' The opened file heads the recent-files list in the File menu.
            Assert.Equal(sFile, Member(Of ToolStripMenuItem)(ed, "mnuFile").DropDownItems("MRU0").Text)
        End Using
    End Sub

    <Fact>
    Public Sub CompileListsTheFaultyLineByNumber()
        Using ed As csedit.frmCSEditor = NewEditor()
            Member(Of TextBox)(ed, "txtVars").Text = "INTEGER I"
            Member(Of TextBox)(ed, "txtCode").Lines = {"ASSIGN I, 1", "FOO I"}
            Assert.NotEqual(0, CInt(CallPrivate(ed, "myCompile")))
            Assert.Contains("Code Line 2: Invalid command", Member(Of TextBox)(ed, "txtCompile").Text)

            ' The same editor compiles again, so the success text must take the place of the
            ' earlier error report.
            Member(Of TextBox)(ed, "txtCode").Text = "ASSIGN I, 1"
            Assert.Equal(0, CInt(CallPrivate(ed, "myCompile")))
            Assert.Contains("Completed Successfully", Member(Of TextBox)(ed, "txtCompile").Text)
        End Using
    End Sub

    ''' <summary>
    ''' The file is saved with "Secret" and "SECRET" opens it, so the password check ignores case; a
    ''' blank or wrong password leaves the title empty.
    ''' </summary>
    <Theory>
    <InlineData("wrong", False)>
    <InlineData("", False)>
    <InlineData("SECRET", True)>
    Public Sub OpenAsksForThePasswordAndRefusesAWrongOne(sTyped As String, bOpened As Boolean)
        Dim sFile As String = SaveDemo("Secret")
        Dim iMessages As Integer = 0

        Using ed As csedit.frmCSEditor = NewEditor()
            ' Answers the password dialog, then closes the "Incorrect password." message box.
            Using answer As New Timer With {.Interval = 100}
                ' The timer ticks on this thread's message loop, which keeps running while
                ' myFileOpen waits in a modal dialog; without it the call would never return.
                AddHandler answer.Tick,
                    Sub()
                        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                            If TypeOf f Is csedit.frmPassword Then
                                Member(Of TextBox)(f, "txtPassword").Text = sTyped
                                Member(Of Button)(f, "btnOK").PerformClick()
                            ElseIf f IsNot ed AndAlso f.Modal Then
                                iMessages += 1
                                f.Close()
                            End If
                        Next
                    End Sub
                answer.Start()
                ' Its result is ignored; the checks below judge the outcome by msFileName and the
                ' title instead.
                CallPrivate(ed, "myFileOpen", sFile)
                answer.Stop()
            End Using

            Assert.Equal(bOpened, Member(Of String)(ed, "msFileName") = sFile)
            Assert.Equal(If(bOpened, "Demo", ""), Member(Of TextBox)(ed, "txtTitle").Text)
            ' A blank password cancels quietly; a wrong one is reported.
            Assert.Equal(If(sTyped = "wrong", 1, 0), iMessages)
        End Using
    End Sub

    <Fact>
    Public Sub NewKeepsTheEditsWhenTheirSaveIsCancelled()
        Using ed As csedit.frmCSEditor = NewEditor()
            Member(Of TextBox)(ed, "txtCode").Text = "ASSIGN I, 1"
            ' Answers Yes to "save the changes?", then cancels the file name dialog.
            Using answer As New Timer With {.Interval = 100}
                AddHandler answer.Tick,
                    Sub()
                        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                            If f IsNot ed AndAlso f.Modal Then
                                ' The "&" of a mnemonic is stripped, so "&Yes" matches; a modal
                                ' form with no Yes button, the file name dialog here, is closed,
                                ' which cancels it.
                                Dim yes As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                                If yes IsNot Nothing Then yes.PerformClick() Else f.Close()
                            End If
                        Next
                    End Sub
                answer.Start()
                ' The edit to txtCode makes myFileNew ask to save first; cancelling that save must
                ' stop the New, so the text and mbChanged survive.
                CallPrivate(ed, "myFileNew")
                answer.Stop()
            End Using

            Assert.Equal("ASSIGN I, 1", Member(Of TextBox)(ed, "txtCode").Text)
            Assert.True(Member(Of Boolean)(ed, "mbChanged"))
        End Using
    End Sub
End Class
