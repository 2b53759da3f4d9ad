' Hosts a web browser control that shows HTML handed in by the host and turns links whose href
' begins with "#acc" into command events instead of navigation. The write methods insert drop
' script and zoom CSS into the markup, rewrite the document, and install a fresh
' MyBrowserScripting object so page script can call back through window.external. Mouse handlers
' on the cached WebDoc2 arm a left press on a command link, raise drag events when the pointer
' leaves that link, and raise command events on right press, on release or from navigation.
' Printing writes page-setup registry values before the preview dialog and puts the saved values
' back from a ten-second timer that RestorePageSetup starts.
Namespace QUAVABEX
<ToolboxBitmapAttribute(GetType(rbWebBrowser), "rbWebBrowser.ToolboxBitmap")> _
Partial Public Class rbWebBrowser
    Inherits UserControl


    ''' <summary>
    ''' Raised by ProcessMouseClick and Web_Navigating with the parsed command fields; each time it
    ''' is raised, ExecuteCommand2 follows at once with the same fields plus the right-button flag
    ''' and mouse position, which is 0,0 when the command comes from navigation.
    ''' </summary>
    Public Event ExecuteCommand(ByVal Sender As System.Object, ByVal e As ExecuteCommandEventArgs)
    Public Event ExecuteCommand2(ByVal Sender As System.Object, ByVal e As ExecuteCommand2EventArgs)
    ''' <summary>
    ''' Raised from the control's Enter event with Nothing as the event arguments.
    ''' </summary>
    Public Event GotFocus2(ByVal Sender As System.Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised right after DragStart2, with the HtmlDocument that sent MouseMove as Sender and
    ''' Nothing as the arguments.
    ''' </summary>
    Public Event DragStart(ByVal Sender As System.Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Carries the string form of the AccDragItem built from the pressed link's parsed fields.
    ''' </summary>
    Public Event DragStart2(ByVal sDragItemText As String)
    ''' <summary>
    ''' sDroppedOnLink is the href under the drop point as ElementLink resolves it, or "" when the
    ''' drop is not over a link; bIsCopy is the Ctrl state reported by the page script.
    ''' </summary>
    Public Event Dropped(ByVal X As Integer, ByVal Y As Integer, ByVal sDroppedData As String, ByVal bIsCopy As Boolean, ByVal sDroppedOnLink As String)
    ''' <summary>
    ''' WriteWebBrowser raises this even after a failed step because it skips errors;
    ''' WriteWebBrowser2 and UpdateZoom raise it only when the write itself succeeded.
    ''' </summary>
    Public Event Written(ByVal Sender As System.Object)
    Public Event WebDocFocusing(ByVal Sender As System.Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs)

    ''' <summary>
    ''' Cached document whose events drive focus, mouse and context-menu handling; it is replaced
    ''' whenever a load completes.
    ''' </summary>
    Private WithEvents WebDoc2 As System.Windows.Forms.HtmlDocument
    ''' <summary>
    ''' A new instance is made for each non-empty write and set as ObjectForScripting, so the page's
    ''' window.external calls reach it; WithEvents connects its Dropped event to myScript_Dropped.
    ''' </summary>
    Private WithEvents myScript As MyBrowserScripting

    ''' <summary>
    ''' True after initialisation; while set, every non-empty write gets the drop script and body
    ''' handlers inserted.
    ''' </summary>
    Private mbDroppedEventEnabled As Boolean

    Public JunkData As String

    ''' <summary>
    ''' Holds ex.ToString() from the last failed WriteWebBrowser2 or UpdateZoom; a later success
    ''' does not clear it.
    ''' </summary>
    Private msErrorDescription As String

    ''' <summary>
    ''' ParseLink strips these prefixes, so an href resolved against the blank page, such as
    ''' "about:blank#accOpen", parses the same as "#accOpen".
    ''' </summary>
    Private Const mstrAboutBlank As String = "about:blank"
    Private Const mstrAboutBlank2 As String = "blank"

    ''' <summary>
    ''' Copies of the last command raised; they are set just before the ExecuteCommand events fire.
    ''' </summary>
    Private myWebCommand As String
    Private myWebEntryID As String
    Private myWebDataID As String
    Private myWebParam As String
    Private myIsRightMouse As Boolean

    ''' <summary>
    ''' Armed by ProcessLeftMouseDown only for a command link and cleared by MouseUp, by any move
    ''' without the left button, and by any new press.
    ''' </summary>
    Private mbIsLeftMouseDown As Boolean
    Private msLeftMouseLink As String
    ''' <summary>
    ''' Set once a drag has been raised, so MouseMove raises at most one drag per press and MouseUp
    ''' skips the click.
    ''' </summary>
    Private mbIsDragging As Boolean

    ''' <summary>
    ''' Link grammar: "#acc" + command, then optional fields each led by "?", e.g.
    ''' "#accOpen?EID=12?Param=a&amp;amp;b?Owner=7" gives command "Open", entry ID "12", param
    ''' "a&amp;b" and owner "7".
    ''' </summary>
    Private Const rbWebBrowserHTMLCommand_Prefix As String = "#acc"
    Private Const rbWebBrowserHTMLCommand_DataSep As String = "?"
    Private Const rbWebBrowserHTMLCommand_EntryIDPrefix As String = "EID="
    Private Const rbWebBrowserHTMLCommand_DataIDPrefix As String = "DataID="
    Private Const rbWebBrowserHTMLCommand_ParamPrefix As String = "Param="
    Private Const rbWebBrowserHTMLCommand_OwnerUidPrefix As String = "Owner="

    ''' <summary>
    ''' When True, all navigation is cancelled and left-click commands come from MouseUp instead of
    ''' Web_Navigating.
    ''' </summary>
    Private mbDisableHyperlinks As Boolean

    ''' <summary>
    ''' The two force flags are kept mutually exclusive by their setters; when both are False,
    ''' PrintPreview leaves the print-background value alone.
    ''' </summary>
    Private mbPrintBackgroundForceOn As Boolean
    Private mbPrintBackgroundForceOff As Boolean
    Private mbPrintPageSetupOverride As Boolean
    Private msPrintPageSetupHeader As String
    Private msPrintPageSetupFooter As String

    ''' <summary>
    ''' Registry values read before PrintPreview overrides them; each restore flag is the read's
    ''' Boolean result and means a saved value is waiting to be written back.
    ''' </summary>
    Private msOldPageSetup_PrintBackground As String
    Private msOldPageSetup_Header As String
    Private msOldPageSetup_Footer As String
    Private mbOldPageSetup_RestorePrintBackground As Boolean
    Private mbOldPageSetup_RestoreHeader As Boolean
    Private mbOldPageSetup_RestoreFooter As Boolean

    ''' <summary>
    ''' One-shot timer that runs myRestorePageSetup ten seconds after RestorePageSetup.
    ''' </summary>
    Private WithEvents mRestorePageSetupTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Scratch holders for the current registry values that PrintPreview compares against before
    ''' writing.
    ''' </summary>
    Private msValueData_PrintBackground As String
    Private msValueData_Header As String
    Private msValueData_Footer As String

    ''' <summary>
    ''' Key and value names passed to clsRegistry2 for the print-background, header and footer
    ''' page-setup values.
    ''' </summary>
    Private Const cKeyName_Main As String = "Software\Microsoft\Internet Explorer\Main"
    Private Const cValueName_PrintBackground As String = "Print_Background"

    Private Const cKeyName_PageSetup As String = "Software\Microsoft\Internet Explorer\PageSetup"
    Private Const cValueName_Footer As String = "footer"
    Private Const cValueName_Header As String = "header"

    ''' <summary>
    ''' Stored unclamped; AddZoom forces it into the range 1 to 1.3 when the next write or
    ''' UpdateZoom runs.
    ''' </summary>
    Private _Zoom As Decimal
    Private _ZoomUsingFontSize As Boolean
    Private mbEditMode As Boolean

    'global for temp
    Private mContextMainMenu As ToolStripMenuItem = Nothing
    ''' <summary>
    ''' Last popup built by ShowContextMenu; it is disposed when the next one replaces it.
    ''' </summary>
    Private mShownContextMenu As ContextMenuStrip = Nothing

#Region "  Properties, etc"
    ''' <summary>
    ''' Returns the cached WebDoc2, which is refreshed on DocumentCompleted rather than read live
    ''' from Web.
    ''' </summary>
    Public ReadOnly Property Document() As System.Windows.Forms.HtmlDocument
        Get
            Return WebDoc2
        End Get
    End Property
    ''' <summary>
    ''' The setter only stores the value; it takes effect through AddZoom on the next
    ''' WriteWebBrowser2 or UpdateZoom.
    ''' </summary>
    Public Property Zoom() As Decimal
        Get
            Return _Zoom
        End Get
        Set(ByVal Value As Decimal)
            _Zoom = Value
        End Set
    End Property

    Public Property ZoomUsingFontSize() As Boolean
        Get
            Return _ZoomUsingFontSize
        End Get
        Set(ByVal Value As Boolean)
            _ZoomUsingFontSize = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting the property runs the EditMode or BrowseMode command on the current document, and
    ''' does nothing to the page when there is no document yet.
    ''' </summary>
    Public Property EditMode() As Boolean
        Get
            Return mbEditMode
        End Get
        Set(ByVal Value As Boolean)
            mbEditMode = Value
            If mbEditMode Then
                Web.Document?.ExecCommand("EditMode", False, Nothing)
            Else
                Web.Document?.ExecCommand("BrowseMode", False, Nothing)
            End If
        End Set
    End Property

    Public ReadOnly Property ErrorDescription() As String
        Get
            Return msErrorDescription
        End Get
    End Property

    Public Property PrintPageSetupOverride() As Boolean
        Get
            Return mbPrintPageSetupOverride
        End Get
        Set(ByVal Value As Boolean)
            mbPrintPageSetupOverride = Value
        End Set
    End Property

    Public Property PrintPageSetupHeader() As String
        Get
            Return msPrintPageSetupHeader
        End Get
        Set(ByVal Value As String)
            msPrintPageSetupHeader = Value
        End Set
    End Property

    Public Property PrintPageSetupFooter() As String
        Get
            Return msPrintPageSetupFooter
        End Get
        Set(ByVal Value As String)
            msPrintPageSetupFooter = Value
        End Set
    End Property

    ''' <summary>
    ''' Turning this on turns PrintBackgroundForceOff off; turning it off leaves the other flag as
    ''' it is.
    ''' </summary>
    Public Property PrintBackgroundForceOn() As Boolean
        Get
            Return mbPrintBackgroundForceOn
        End Get
        Set(ByVal Value As Boolean)
            mbPrintBackgroundForceOn = Value
            If mbPrintBackgroundForceOn Then mbPrintBackgroundForceOff = False
        End Set
    End Property

    ''' <summary>
    ''' Turning this on turns PrintBackgroundForceOn off; turning it off leaves the other flag as it
    ''' is.
    ''' </summary>
    Public Property PrintBackgroundForceOff() As Boolean
        Get
            Return mbPrintBackgroundForceOff
        End Get
        Set(ByVal Value As Boolean)
            mbPrintBackgroundForceOff = Value
            If mbPrintBackgroundForceOff Then mbPrintBackgroundForceOn = False
        End Set
    End Property

    Public Property DroppedEventEnabled() As Boolean
        Get
            Return mbDroppedEventEnabled
        End Get
        Set(ByVal Value As Boolean)
            mbDroppedEventEnabled = Value
        End Set
    End Property


    Public Property DisableHyperlinks() As Boolean
        Get
            Return mbDisableHyperlinks
        End Get
        Set(ByVal Value As Boolean)
            mbDisableHyperlinks = Value
        End Set
    End Property


    ''' <summary>
    ''' Reads the live Web.Document, not WebDoc2, and needs a loaded document with a body.
    ''' </summary>
    Public Function GetDocumentBody() As String
        Return Web.Document.Body.InnerHtml
    End Function

    Private Sub rbWebBrowser_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        RaiseEvent GotFocus2(Me, Nothing)
    End Sub


    ''' <summary>
    ''' Errors are skipped line by line, so a failing step does not stop the rest; unlike
    ''' WriteWebBrowser2 it adds no zoom and does not disable the parent while writing.
    ''' </summary>
    Public Sub WriteWebBrowser(ByVal sData As String)
        On Error Resume Next
        Dim bIsEmpty As Boolean = False

        ' Null or empty input becomes a blank white page; no drop script is added to it and no new
        ' scripting object is installed for it.
        If Not String.IsNullOrEmpty(sData) Then
            If mbDroppedEventEnabled Then AddDropScripts(sData)
        Else
            bIsEmpty = True
            sData = "<html><body style='background-color: white'></body></html>"
        End If

        With Web
            .Document.OpenNew(True)
            .Document.Write(sData)

            If Not bIsEmpty Then
                myScript = New MyBrowserScripting
                Web.ObjectForScripting = myScript
            End If
        End With

        RaiseEvent Written(Me)
    End Sub
    ''' <summary>
    ''' Returns 0 on success, since the result is never set on that path, and -44 on an exception,
    ''' with the exception text kept in ErrorDescription.
    ''' </summary>
    Public Function WriteWebBrowser2(ByVal sData As String) As Integer
        Dim bIsEmpty As Boolean = False
        Try
            ' The timer is made on first use and stopped first, so a tick left over from an
            ' earlier call is restarted with a fresh interval after this write.
            If mEnableTimer Is Nothing Then mEnableTimer = New System.Windows.Forms.Timer
            mEnableTimer.Enabled = False


            If Not String.IsNullOrEmpty(sData) Then
                If mbDroppedEventEnabled Then
                    AddDropScripts(sData)
                End If
                ' Zoom goes in after the drop script; the two edit different tags, so the order
                ' does not change the result.
                AddZoom(sData)
            Else
                bIsEmpty = True
                sData = "<html><body style='background-color: white'></body></html>"
            End If
            ' The parent is disabled while the document is rewritten. It is re-enabled by the 1 ms
            ' timer tick, which runs only after the current message has been handled, or at once
            ' if the write fails.
            If Not Web.Parent Is Nothing Then Web.Parent.Enabled = False
            With Web
                .Document.OpenNew(True)
                .Document.Write(sData)

                If Not bIsEmpty Then
                    myScript = New MyBrowserScripting
                    .ObjectForScripting = myScript
                End If
            End With
            ' One millisecond is the shortest interval, so the tick runs as soon as the message
            ' loop is free again.
            mEnableTimer.Interval = 1
            mEnableTimer.Enabled = True

            RaiseEvent Written(Me)
        Catch ex As System.Exception
            msErrorDescription = ex.ToString()
            If Web IsNot Nothing AndAlso Web.Parent IsNot Nothing Then Web.Parent.Enabled = True
            WriteWebBrowser2 = -44 'IDS_ERROR_EXCEPTION
        End Try


    End Function

    ''' <summary>
    ''' Re-renders the current page at a new zoom: it takes Web.DocumentText, inserts the zoom rule
    ''' and writes it back the same way WriteWebBrowser2 does, but without inserting drop script.
    ''' </summary>
    Public Sub UpdateZoom(ByVal dZoom As Decimal)
        ' Never set True here, so every UpdateZoom installs a new scripting object.
        Dim bIsEmpty As Boolean = False

        Try
            Me.Zoom = dZoom

            Dim sData As String = Me.Web.DocumentText
            Me.AddZoom(sData)

            If mEnableTimer Is Nothing Then mEnableTimer = New System.Windows.Forms.Timer
            mEnableTimer.Enabled = False

            If Not Web.Parent Is Nothing Then Web.Parent.Enabled = False
            With Web
                .Document.OpenNew(True)
                .Document.Write(sData)

                If Not bIsEmpty Then
                    myScript = New MyBrowserScripting
                    .ObjectForScripting = myScript
                End If
            End With
            mEnableTimer.Interval = 1
            mEnableTimer.Enabled = True

            RaiseEvent Written(Me)

        Catch ex As System.Exception
            msErrorDescription = ex.ToString()
            If Web IsNot Nothing AndAlso Web.Parent IsNot Nothing Then Web.Parent.Enabled = True
        End Try
    End Sub

    Private WithEvents mEnableTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' One-shot: it stops itself before re-enabling the parent that a write disabled.
    ''' </summary>
    Private Sub mEnableTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mEnableTimer.Tick
        Try
            mEnableTimer.Enabled = False
            If Not (Web Is Nothing) Then
                If Not (Web.Parent Is Nothing) Then
                    Web.Parent.Enabled = True
                End If
            End If
        Catch ex As System.Exception
            'ignore
        End Try
    End Sub
    ''' <summary>
    ''' Edits the markup in place: the script goes just before the last "&lt;/body&gt;" and the
    ''' handler attributes go just after the first "&lt;body". For
    ''' "&lt;html&gt;&lt;body&gt;x&lt;/body&gt;&lt;/html&gt;", "&lt;body" is at 6, so the attributes
    ''' go in at 11, right before "&gt;". A tag found at position 0, or not found, is left alone.
    ''' </summary>
    Private Sub AddDropScripts(ByRef s As String)
        Dim lPos As Integer

        Try
            'add drop script to the </body> tag

            lPos = s.LastIndexOf("</body>", StringComparison.OrdinalIgnoreCase)
            If lPos > 0 Then
                s = s.Substring(0, lPos) & DropScriptCode() & s.Substring(lPos)
            End If

            'find the start of the <body 
            lPos = s.IndexOf("<body", StringComparison.OrdinalIgnoreCase)
            If lPos > 0 Then
                'add body tags after the <body
                lPos += 5
                s = s.Substring(0, lPos) & DropScriptBodyTags() & s.Substring(lPos)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Clamps Zoom to 1 through 1.3, then puts a body rule just before the first "&lt;/style&gt;",
    ''' matched case-sensitively. Zoom 0.8 becomes 1 and gives "body {zoom: 1.0;}"; with
    ''' ZoomUsingFontSize, 1.2 gives "body {font-size: 1.2em;}". Invariant culture keeps "." as the
    ''' decimal mark. Markup without a "&lt;/style&gt;" past position 0 gets no zoom.
    ''' </summary>
    Private Sub AddZoom(ByRef s As String)
        Dim lPos As Integer
        Try
            If Me.Zoom < 1 Then
                Me.Zoom = 1
            ElseIf Me.Zoom > 1.3D Then
                Me.Zoom = 1.3D
            End If

            lPos = s.IndexOf("</style>")
            If lPos > 0 Then
                If ZoomUsingFontSize = True Then
                    s = s.Substring(0, lPos) & "body {font-size: " & Me.Zoom.ToString("F1", System.Globalization.CultureInfo.InvariantCulture) & "em;}" & s.Substring(lPos)
                Else
                    s = s.Substring(0, lPos) & "body {zoom: " & Me.Zoom.ToString("F1", System.Globalization.CultureInfo.InvariantCulture) & ";}" & s.Substring(lPos)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "  Drop Script"
    ''' <summary>
    ''' The drop function passes the client coordinates, the dropped text and the Ctrl state to
    ''' window.external.DoDrop, where window.external is the MyBrowserScripting object set as
    ''' ObjectForScripting. The cancel function stops the default handling on drag enter, over and
    ''' leave so the body accepts the drop, and shows copy with Ctrl and move without it.
    ''' </summary>
    Private Function DropScriptCode() As String

        Dim sRetVal As String = ""

        Try
            sRetVal = Environment.NewLine & _
                "<script type='text/javascript'>" & Environment.NewLine & _
                "function myWebBrowserDrop() {" & Environment.NewLine & _
                "  window.external.DoDrop(window.event.clientX, window.event.clientY, window.event.dataTransfer.getData('Text'), window.event.ctrlKey);" & Environment.NewLine & _
                "}" & Environment.NewLine & _
                "function myWebBrowserCancel() {" & Environment.NewLine & _
                "  window.event.preventDefault();" & Environment.NewLine & _
                "  if (window.event.ctrlKey) {" & Environment.NewLine & _
                "    window.event.dataTransfer.dropEffect='copy';" & Environment.NewLine & _
                "  } else {" & Environment.NewLine & _
                "    window.event.dataTransfer.dropEffect='move';" & Environment.NewLine & _
                "  }" & Environment.NewLine & _
                "  window.event.returnValue=false;" & Environment.NewLine & _
                "}" & Environment.NewLine & _
                "</script>" & Environment.NewLine
        Catch ex As Exception
        End Try

        Return sRetVal
    End Function

    ''' <summary>
    ''' Connects the body's drag events to the two functions from DropScriptCode; the leading and
    ''' trailing spaces keep the attributes apart from the tag name and from any attributes already
    ''' on the tag.
    ''' </summary>
    Private Function DropScriptBodyTags() As String
        Return " ondrop='myWebBrowserDrop()' ondragenter='myWebBrowserCancel()' ondragover='myWebBrowserCancel()' ondragleave='myWebBrowserCancel()' "
    End Function

#End Region

#Region "  Copy only"
    ''' <summary>
    ''' Clears the clipboard first, so after the copy it holds only the current selection.
    ''' </summary>
    Private Sub mPopupCopy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mPopupCopy.Click
        My.Computer.Clipboard.Clear()
        WebDoc2.ExecCommand("Copy", False, 0)
    End Sub

    ''' <summary>
    ''' The browser's own menu is always suppressed; the mirrored popup appears only when a
    ''' selection exists, which is found by copying it through the clipboard.
    ''' </summary>
    Private Sub WebDoc2_ContextMenuShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles WebDoc2.ContextMenuShowing

        If mySelectedText().Length > 0 Then
            ' A local variable is passed ByRef and written back to mPopup.
            Dim inputm As ToolStripMenuItem = mPopup
            ShowContextMenu(inputm, e.MousePosition.X, e.MousePosition.Y)
            mPopup = inputm

        End If
        e.ReturnValue = False
    End Sub

    ''' <summary>
    ''' Builds a fresh popup from the given menu's dropdown, makes it the control's ContextMenuStrip
    ''' and shows it at the mouse position. Returns 0, the code from myCreateContextMenu, or -720 if
    ''' building or showing throws.
    ''' </summary>
    Private Function ShowContextMenu(ByRef uMainMenu As System.Windows.Forms.ToolStripMenuItem, ByVal MouseX As Integer, ByVal MouseY As Integer) As Integer
        'this just displays a specified menu item which allows user to know what it copied

        Dim iRetVal As Integer

        ShowContextMenu = 0

        Try
            Dim myContextMenu As ContextMenuStrip = Nothing

            iRetVal = myCreateContextMenu(myContextMenu, uMainMenu)
            If iRetVal = 0 Then
                If Not (myContextMenu Is Nothing) Then
                    Dim oldContextMenu As ContextMenuStrip = mShownContextMenu
                    mShownContextMenu = myContextMenu
                    Me.ContextMenuStrip = myContextMenu
                    ' The old popup is disposed only after the new one is assigned, so the
                    ' ContextMenuStrip property never holds a disposed strip.
                    If oldContextMenu IsNot Nothing Then oldContextMenu.Dispose()
                    Me.ContextMenuStrip.Show(Me, MouseX, MouseY)
                End If
            End If

        Catch ex As System.Exception
            iRetVal = -720 'IDS_ERROR_FAILCONTEXT
        End Try

        ShowContextMenu = iRetVal

    End Function

    ''' <summary>
    ''' Finds the source item by matching Text and clicks it, so the host's own handlers run. When
    ''' two items share a text, the first one is always the one clicked.
    ''' </summary>
    Private Sub ContextMenuClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        'Due to problems with the adding .tag to items let's do it this way and fire the event
        ' on the matching main menu item

        Dim clickedItem As ToolStripMenuItem
        Dim item As ToolStripItem
        If sender IsNot Nothing AndAlso TypeOf (sender) Is ToolStripMenuItem AndAlso mContextMainMenu IsNot Nothing Then
            clickedItem = CType(sender, ToolStripMenuItem)
            For Each item In mContextMainMenu.DropDownItems
                If TypeOf item Is ToolStripMenuItem AndAlso item.Text = clickedItem.Text Then
                    item.PerformClick()
                    Return
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies separators as new separators and menu items as text and image only, with
    ''' ContextMenuClicked as the handler; other item kinds and nested submenus are not copied.
    ''' Returns 0 or -721. mContextMainMenu is set last, so after a failure it stays Nothing and
    ''' clicks do nothing.
    ''' </summary>
    Private Function myCreateContextMenu(ByRef uContextMenu As System.Windows.Forms.ContextMenuStrip, ByRef uMainMenu As System.Windows.Forms.ToolStripMenuItem) As Integer

        Dim iRetVal As Integer


        Dim item As System.Windows.Forms.ToolStripItem

        Try
            mContextMainMenu = Nothing
            uContextMenu = New System.Windows.Forms.ContextMenuStrip

            With uContextMenu
                .Items.Clear()
                For Each item In uMainMenu.DropDownItems
                    If TypeOf item Is ToolStripSeparator Then
                        .Items.Add(CType(New ToolStripSeparator(), ToolStripItem))
                    ElseIf TypeOf item Is ToolStripMenuItem Then
                        .Items.Add(item.Text, item.Image, AddressOf ContextMenuClicked)
                    End If
                Next


            End With

            mContextMainMenu = uMainMenu


        Catch ex As System.Exception
            iRetVal = -721 'IDS_ERROR_FAILCONTEXT
        End Try

        myCreateContextMenu = iRetVal

    End Function
    ''' <summary>
    ''' Reads the selection by copying it to the clipboard, then puts back the earlier clipboard
    ''' text if it differed. Returns "" on any exception.
    ''' </summary>
    Private Function mySelectedText() As String
        Dim sRetVal As String = ""

        Try
            Dim sClipboard As String = ""
            Dim bHadClipboard As Boolean = False

            With My.Computer.Clipboard
                If .ContainsText Then
                    bHadClipboard = True
                    sClipboard = .GetText
                End If
                .Clear()
                WebDoc2.ExecCommand("Copy", False, 0)
                sRetVal = .GetText
                If (bHadClipboard) AndAlso (sRetVal <> sClipboard) Then
                    .Clear()
                    .SetText(sClipboard)
                End If
            End With
        Catch ex As System.Exception
            'ignore
        End Try
        Return sRetVal
    End Function

#End Region

#Region "  Mouse Events"


    ''' <summary>
    ''' Passes the document's Focusing event to the host with the same arguments.
    ''' </summary>
    Private Sub WebDoc2_Focusing(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles WebDoc2.Focusing
        RaiseEvent WebDocFocusing(Me, e)
    End Sub

    ''' <summary>
    ''' A right press runs the command at once, unless text is selected. A left press only arms the
    ''' command, which then runs from MouseUp or Web_Navigating, or turns into a drag.
    ''' </summary>
    Private Sub WebDoc2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles WebDoc2.MouseDown
        Dim Elem As System.Windows.Forms.HtmlElement

        ' Every press first disarms any pending left press; a press that is neither right nor left
        ' alone leaves nothing armed.
        mbIsLeftMouseDown = False
        If e.MouseButtonsPressed = MouseButtons.Right Then
            Elem = WebDoc2.GetElementFromPoint(e.ClientMousePosition)
            If Elem IsNot Nothing Then
                ProcessMouseClick(Elem, True, e.MousePosition.X, e.MousePosition.Y)
            End If
        ElseIf e.MouseButtonsPressed = MouseButtons.Left Then
            Elem = WebDoc2.GetElementFromPoint(e.ClientMousePosition)
            If Elem IsNot Nothing Then
                ProcessLeftMouseDown(Elem, e.MousePosition.X, e.MousePosition.Y)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Starts a drag once the left button is held on an armed command link and the pointer reaches
    ''' a different link or no link at all. Pressing on "#accOpen?EID=5" and moving onto plain text
    ''' gives sLink "" and so starts the drag. The link is parsed again to fill the drag item.
    ''' </summary>
    Private Sub WebDoc2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles WebDoc2.MouseMove
        Dim Elem As System.Windows.Forms.HtmlElement
        Dim sLink As String
        Dim sRTFCommand As String
        Dim sRTFEntryID As String
        Dim sRTFDataID As String
        Dim sRTFParam As String
        Dim sRTFOwnerUid As String
        Dim cDrag As AccDragItem

        ' Any move without exactly the left button down, including left plus another button,
        ' disarms the press.
        If e.MouseButtonsPressed <> MouseButtons.Left Then
            mbIsLeftMouseDown = False
        Else
            If mbIsLeftMouseDown Then
                If msLeftMouseLink.Length > 0 Then
                    If mbIsDragging = False Then
                        Elem = Nothing
                        sLink = ""
                        If sender IsNot Nothing Then
                            Elem = WebDoc2.GetElementFromPoint(e.ClientMousePosition)
                            If Elem IsNot Nothing Then
                                sLink = ElementLink(Elem)
                            End If
                        End If

                        If msLeftMouseLink <> sLink Then
                            sRTFCommand = ""
                            sRTFEntryID = ""
                            sRTFDataID = ""
                            sRTFParam = ""
                            sRTFOwnerUid = ""

                            If ParseLink(msLeftMouseLink, sRTFCommand, sRTFEntryID, sRTFDataID, sRTFParam, sRTFOwnerUid) = 0 Then
                                If sRTFCommand.Length > 0 Then
                                    cDrag = New AccDragItem
                                    cDrag.DragItemLink = msLeftMouseLink
                                    cDrag.DragItemCommand = sRTFCommand
                                    cDrag.DragItemEntryID = sRTFEntryID
                                    cDrag.DragItemDataID = sRTFDataID
                                    cDrag.DragItemParam = sRTFParam
                                    cDrag.DragItemOwnerUid = sRTFOwnerUid

                                    mbIsDragging = True

                                    RaiseEvent DragStart2(cDrag.ToString)
                                    RaiseEvent DragStart(sender, Nothing)
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The state is copied and cleared first, so every exit path leaves no press or drag armed. A
    ''' left click on a command runs on release only while hyperlinks are disabled, when no drag
    ''' started and the release is over the same link as the press; otherwise Web_Navigating runs it.
    ''' </summary>
    Private Sub WebDoc2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.HtmlElementEventArgs) Handles WebDoc2.MouseUp
        Dim Elem As System.Windows.Forms.HtmlElement
        Dim sUpLink As String

        Dim bWasMouseDown As Boolean = mbIsLeftMouseDown
        Dim bWasDragging As Boolean = mbIsDragging
        mbIsLeftMouseDown = False
        mbIsDragging = False

        If e.MouseButtonsPressed = MouseButtons.Left Then
            If bWasMouseDown Then
                If msLeftMouseLink.Length > 0 Then
                    If bWasDragging = False Then
                        Elem = WebDoc2.GetElementFromPoint(e.ClientMousePosition)
                        If Elem IsNot Nothing Then
                            sUpLink = ElementLink(Elem)
                            If msLeftMouseLink = sUpLink AndAlso mbDisableHyperlinks Then
                                ProcessMouseClick(Elem, False, e.MousePosition.X, e.MousePosition.Y)
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Right press: does nothing if text is selected, so the copy popup can appear. Command link:
    ''' stores the fields, focuses the browser and raises both command events. Plain link: a left
    ''' click opens it in a new window, and only while hyperlinks are enabled. A parse failure or an
    ''' element with no link does nothing.
    ''' </summary>
    Private Sub ProcessMouseClick(ByRef Elem As System.Windows.Forms.HtmlElement, ByVal bIsRightMouse As Boolean, ByVal MouseX As Integer, ByVal MouseY As Integer)
        Dim sLink As String
        Dim sCommand As String
        Dim sEntryID As String
        Dim sDataID As String
        Dim sParam As String
        Dim sOwnerUid As String

        If bIsRightMouse Then
            If mySelectedText().Length > 0 Then
                Return
            End If
        End If

        If Elem Is Nothing Then
            Return
        End If

        sLink = ElementLink(Elem)
        If sLink.Length > 0 Then

            sCommand = ""
            sEntryID = ""
            sDataID = ""
            sParam = ""
            sOwnerUid = ""

            If ParseLink(sLink, sCommand, sEntryID, sDataID, sParam, sOwnerUid) = 0 Then
                If sCommand.Length > 0 Then
                    myWebCommand = sCommand
                    myWebEntryID = sEntryID
                    myWebDataID = sDataID
                    myWebParam = sParam
                    myIsRightMouse = bIsRightMouse
                    Web.Focus()

                    RaiseEvent ExecuteCommand(Me, New ExecuteCommandEventArgs(myWebCommand, myWebEntryID, myWebDataID, myWebParam))
                    RaiseEvent ExecuteCommand2(Me, New ExecuteCommand2EventArgs(myWebCommand, myWebEntryID, myWebDataID, myWebParam, myIsRightMouse, MouseX, MouseY))
                Else
                    If bIsRightMouse = False Then
                        If mbDisableHyperlinks = False Then
                            Web.Navigate(sLink, True)
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears the press and drag state, then arms it only when the element resolves to a link whose
    ''' command part is non-empty.
    ''' </summary>
    Private Sub ProcessLeftMouseDown(ByRef Elem As System.Windows.Forms.HtmlElement, ByVal MouseX As Integer, ByVal MouseY As Integer)
        'checks if you really meant to move something before actually starting a move.
        ' this avoids actially moving a link (which doesn't show the link dragged when you drag to outlook)

        Dim sLink As String
        Dim sCommand As String
        Dim sEntryID As String
        Dim sDataID As String
        Dim sParam As String
        Dim sOwnerUid As String

        mbIsLeftMouseDown = False
        msLeftMouseLink = ""
        mbIsDragging = False

        If Elem Is Nothing Then
            Return
        End If

        sLink = ElementLink(Elem)
        If sLink.Length > 0 Then
            sCommand = ""
            sEntryID = ""
            sDataID = ""
            sParam = ""
            sOwnerUid = ""

            If ParseLink(sLink, sCommand, sEntryID, sDataID, sParam, sOwnerUid) = 0 Then
                If sCommand.Length > 0 Then
                    mbIsLeftMouseDown = True
                    msLeftMouseLink = sLink
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Looks for the first "&lt;A" tag on the element, its parent or its grandparent, compared
    ''' without case, then cuts the href out of that element's serialised HTML. '&lt;a
    ''' href="#accX?EID=1"&gt;' gives "#accX?EID=1"; with single quotes the value ends at the next
    ''' "'"; unquoted, it ends at the next space. With no closing quote, the rest of the text is
    ''' taken. Returns "" on any error.
    ''' </summary>
    Private Function ElementLink(ByRef uHTMLElement As HtmlElement) As String

        ' Look at the element itself
        ' If element is data, look at parent
        ' If parent is data, look at grandparent

        On Error GoTo L1

        Dim sRetVal As String = ""
        Dim sHTML As String = ""
        Dim sHTMLForTest As String = ""
        Dim sHTMLForWork As String = ""

        If uHTMLElement IsNot Nothing Then
            sHTML = uHTMLElement.OuterHtml
            sHTMLForTest = sHTML.ToUpper
        End If

        If sHTMLForTest.Length > 0 Then
            If Not sHTMLForTest.StartsWith("<A") Then
                'If we did element is <A tag then we are done
                If uHTMLElement.Parent Is Nothing Then
                    sHTML = ""
                    sHTMLForTest = ""
                Else
                    sHTML = uHTMLElement.Parent.OuterHtml
                    sHTMLForTest = sHTML.ToUpper
                    If sHTMLForTest.Length > 0 Then
                        If Not sHTMLForTest.StartsWith("<A") Then
                            'If tried the parent and it was NOT the <A tag then look at grand parent
                            If uHTMLElement.Parent.Parent Is Nothing Then
                                sHTML = ""
                                sHTMLForTest = ""
                            Else
                                sHTML = uHTMLElement.Parent.Parent.OuterHtml
                                sHTMLForTest = sHTML.ToUpper
                            End If

                        End If
                    End If
                End If
            End If
        End If

        If sHTMLForTest.Length > 0 Then
            If sHTMLForTest.StartsWith("<A") Then
                'The first tag found is the <A tag, so resolve it.

                Dim i As Integer
                ' Needs a space before HREF and none around "="; the index found in the upper-case
                ' copy is used on the original string, so the returned value keeps its case.
                i = sHTMLForTest.IndexOf(" HREF=")
                If i >= 0 Then
                    sHTMLForWork = sHTML.Substring(i + 6).TrimStart

                    If sHTMLForWork.StartsWith("'") Then
                        i = sHTMLForWork.IndexOf("'"c, 1)
                        If i >= 0 Then
                            sHTMLForWork = sHTMLForWork.Substring(1, i - 1)
                        Else
                            sHTMLForWork = sHTMLForWork.Substring(1)
                        End If
                    ElseIf sHTMLForWork.StartsWith("""") Then
                        i = sHTMLForWork.IndexOf(""""c, 1)
                        If i >= 0 Then
                            sHTMLForWork = sHTMLForWork.Substring(1, i - 1)
                        Else
                            sHTMLForWork = sHTMLForWork.Substring(1)
                        End If
                    Else
                        i = sHTMLForWork.IndexOf(" "c)
                        If i >= 0 Then
                            sHTMLForWork = sHTMLForWork.Substring(0, i)
                        End If
                    End If
                    sRetVal = sHTMLForWork
                End If
            End If
        End If

L0:
        On Error Resume Next
        ElementLink = sRetVal
        Exit Function

L1:
        sRetVal = ""
        Resume L0

    End Function
    ''' <summary>
    ''' Returns 0 and clears all outputs first, so a link that is not a command still returns 0 with
    ''' an empty command, which is why callers check both. A Nothing link fails at Trim and returns
    ''' -33. "#acc" must match exactly. Field order is free, unknown fields are ignored, and a
    ''' repeated field keeps its last value.
    ''' </summary>
    Public Function ParseLink(ByVal sLink As String, ByRef sCommand As String, Optional ByRef sEntryID As String = "", Optional ByRef sDataID As String = "", Optional ByRef sParam As String = "", Optional ByRef sOwnerUid As String = "") As Integer
        On Error GoTo L1

        Dim iRetVal As Integer
        Dim sCommandParams As String = ""
        Dim iPos As Integer
        Dim iMax As Integer
        Dim sArray() As String = Nothing
        Dim sWork As String = ""

        sCommand = ""
        sEntryID = ""
        sDataID = ""
        sParam = ""
        sOwnerUid = ""

        sWork = sLink.Trim

        ' "about:blank" is removed first; the shorter "blank" prefix is removed only if it still
        ' leads afterwards.
        If sWork.StartsWith(mstrAboutBlank) Then sWork = sWork.Substring(mstrAboutBlank.Length)
        If sWork.StartsWith(mstrAboutBlank2) Then sWork = sWork.Substring(mstrAboutBlank2.Length)

        If sWork.StartsWith(rbWebBrowserHTMLCommand_Prefix) Then
            sWork = sWork.Substring(rbWebBrowserHTMLCommand_Prefix.Length)
        Else
            sWork = ""
        End If

        sCommand = sWork

        If sCommand.Length > 0 Then

            ' All fields share "?" as the separator, so no field value can hold a "?". Only Param
            ' turns "&amp;" back into "&", because the href comes from serialised OuterHtml, where
            ' "&" appears as "&amp;".
            iPos = sCommand.IndexOf(rbWebBrowserHTMLCommand_DataSep)
            ' With no "?", everything after "#acc" is the command; "#accOpen?" gives command
            ' "Open" and no fields.
            If iPos >= 0 Then
                sCommandParams = sCommand.Substring(iPos + rbWebBrowserHTMLCommand_DataSep.Length)
                sCommand = sCommand.Substring(0, iPos)

                If sCommandParams.Length > 0 Then
                    sArray = Split(sCommandParams, rbWebBrowserHTMLCommand_DataSep)
                    iMax = sArray.GetUpperBound(0)
                    For iPos = 0 To iMax
                        If sArray(iPos).StartsWith(rbWebBrowserHTMLCommand_EntryIDPrefix) Then
                            sEntryID = sArray(iPos).Substring(rbWebBrowserHTMLCommand_EntryIDPrefix.Length)
                        ElseIf sArray(iPos).StartsWith(rbWebBrowserHTMLCommand_DataIDPrefix) Then
                            sDataID = sArray(iPos).Substring(rbWebBrowserHTMLCommand_DataIDPrefix.Length)
                        ElseIf sArray(iPos).StartsWith(rbWebBrowserHTMLCommand_ParamPrefix) Then
                            sParam = sArray(iPos).Substring(rbWebBrowserHTMLCommand_ParamPrefix.Length)
                            If sParam.Length > 0 Then
                                sParam = sParam.Replace("&amp;", "&")
                            End If
                        ElseIf sArray(iPos).StartsWith(rbWebBrowserHTMLCommand_OwnerUidPrefix) Then
                            sOwnerUid = sArray(iPos).Substring(rbWebBrowserHTMLCommand_OwnerUidPrefix.Length)
                        End If
                    Next
                End If
            End If
        End If
L0:
        On Error Resume Next
        ParseLink = iRetVal
        Exit Function

L1:
        iRetVal = -33 'IDS_ERROR_INVALID_PARAM
        Resume L0

    End Function
#End Region

#Region "  Printing"

    ''' <summary>
    ''' Stops any pending restore, then saves each current registry value only if none is already
    ''' waiting. If a second preview starts before the timer fires, the value saved by the first
    ''' preview is kept rather than the overridden value now in the registry.
    ''' </summary>
    Private Sub myLoadPageSetup()
        Try
            If mRestorePageSetupTimer IsNot Nothing Then mRestorePageSetupTimer.Enabled = False

            Dim cReg As New clsRegistry2

            If mbOldPageSetup_RestorePrintBackground = False Then
                ' GetKeyValue's Boolean result becomes the restore flag, so a value that cannot be
                ' read is never written back.
                mbOldPageSetup_RestorePrintBackground = cReg.GetKeyValue(cKeyName_Main, cValueName_PrintBackground, msOldPageSetup_PrintBackground, "")
            End If
            If mbOldPageSetup_RestoreHeader = False Then
                mbOldPageSetup_RestoreHeader = cReg.GetKeyValue(cKeyName_PageSetup, cValueName_Header, msOldPageSetup_Header, "")
            End If
            If mbOldPageSetup_RestoreFooter = False Then
                mbOldPageSetup_RestoreFooter = cReg.GetKeyValue(cKeyName_PageSetup, cValueName_Footer, msOldPageSetup_Footer, "")
            End If

            cReg = Nothing
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Writes nothing now; it only schedules myRestorePageSetup ten seconds later, when there is
    ''' something to restore. Calling it again restarts the ten seconds.
    ''' </summary>
    Public Sub RestorePageSetup()
        'this restores page setup defaults we have forced externally to registry
        'doesn't restore the defaults we forced that were already ok in registry
        Try

            If mRestorePageSetupTimer IsNot Nothing Then mRestorePageSetupTimer.Enabled = False
            If mbOldPageSetup_RestorePrintBackground OrElse mbOldPageSetup_RestoreHeader OrElse mbOldPageSetup_RestoreFooter Then
                If mRestorePageSetupTimer Is Nothing Then mRestorePageSetupTimer = New System.Windows.Forms.Timer
                mRestorePageSetupTimer.Interval = 10000
                mRestorePageSetupTimer.Enabled = True
            End If

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' One-shot: stops the timer, then writes the saved values back.
    ''' </summary>
    Private Sub mRestorePageSetupTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mRestorePageSetupTimer.Tick
        mRestorePageSetupTimer.Enabled = False
        myRestorePageSetup()
    End Sub

    ''' <summary>
    ''' Each flag is cleared before its write, so a value whose write throws is not tried again, and
    ''' the remaining writes are skipped.
    ''' </summary>
    Private Sub myRestorePageSetup()
        Try


            If mRestorePageSetupTimer IsNot Nothing Then mRestorePageSetupTimer.Enabled = False

            If mbOldPageSetup_RestorePrintBackground OrElse mbOldPageSetup_RestoreHeader OrElse mbOldPageSetup_RestoreFooter Then
                Dim cReg As New clsRegistry2

                ' we errored out before person closed preview
                If mbOldPageSetup_RestorePrintBackground = True Then
                    mbOldPageSetup_RestorePrintBackground = False
                    cReg.SetKeyValue(cKeyName_Main, cValueName_PrintBackground, msOldPageSetup_PrintBackground)
                End If
                If mbOldPageSetup_RestoreHeader = True Then
                    mbOldPageSetup_RestoreHeader = False
                    cReg.SetKeyValue(cKeyName_PageSetup, cValueName_Header, msOldPageSetup_Header)
                End If
                If mbOldPageSetup_RestoreFooter = True Then
                    mbOldPageSetup_RestoreFooter = False
                    cReg.SetKeyValue(cKeyName_PageSetup, cValueName_Footer, msOldPageSetup_Footer)
                End If

                cReg = Nothing
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Runs the document's print command on the live Web.Document; unlike PrintPreview it changes
    ''' no registry values.
    ''' </summary>
    Public Sub PrintPages()
        ' was ExecWB(6,1)
        ' ExecCommand replaces ExecWB


        Web.Document.ExecCommand("print", False, Nothing)
    End Sub

    ''' <summary>
    ''' Errors are skipped line by line and the result is never set, so this returns 0. It saves the
    ''' current page-setup values, writes the forced ones, then shows the preview. The forced values
    ''' stay in place until RestorePageSetup schedules their restore.
    ''' </summary>
    Public Function PrintPreview() As Integer

        On Error Resume Next

        Dim iRetVal As Integer
        Dim sValueData As String = ""

        Dim cReg As New clsRegistry2

        myLoadPageSetup()

        ' Print background is compared without case and written only when it differs, and only
        ' when the current value could be read.
        If mbPrintBackgroundForceOn Or mbPrintBackgroundForceOff Then
            If cReg.GetKeyValue(cKeyName_Main, cValueName_PrintBackground, msValueData_PrintBackground, "") = True Then
                sValueData = msValueData_PrintBackground.ToUpper
                If mbPrintBackgroundForceOn Then
                    If sValueData <> "YES" Then
                        If cReg.SetKeyValue(cKeyName_Main, cValueName_PrintBackground, "yes") = True Then
                            ' if you crash out now, when the window closes it leaves bad section in registry, no way to know
                        End If
                    End If
                ElseIf mbPrintBackgroundForceOff Then
                    If sValueData <> "NO" Then
                        cReg.SetKeyValue(cKeyName_Main, cValueName_PrintBackground, "no")
                    End If
                End If
            End If
        End If

        ' Header and footer are written only when readable and different from the requested text;
        ' the comparison is case-sensitive.
        If mbPrintPageSetupOverride Then
            If cReg.GetKeyValue(cKeyName_PageSetup, cValueName_Header, msValueData_Header, "") = True Then
                If msValueData_Header <> msPrintPageSetupHeader Then
                    cReg.SetKeyValue(cKeyName_PageSetup, cValueName_Header, msPrintPageSetupHeader)
                End If
            End If
            If cReg.GetKeyValue(cKeyName_PageSetup, cValueName_Footer, msValueData_Footer, "") Then
                If msValueData_Footer <> msPrintPageSetupFooter Then
                    cReg.SetKeyValue(cKeyName_PageSetup, cValueName_Footer, msPrintPageSetupFooter)
                End If
            End If
        End If

        ' The browser is moved to the parent form for the dialog, and its original parent is put
        ' back afterwards.
        Dim webParent As Control = Web.Parent
        Web.Parent = Me.ParentForm
        Web.ShowPrintPreviewDialog()
        Web.Parent = webParent

        ' leaves record in registry for a long time

        PrintPreview = iRetVal
        Exit Function

    End Function

    Private Sub Web_PrintTemplateTeardown()
        On Error Resume Next
    End Sub

#End Region


#Region " Constructor "
    ''' <summary>
    ''' InitializeComponent must run first, because UserControl_Initialize configures Web.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
        UserControl_Initialize()
    End Sub

    ''' <summary>
    ''' Turns off the browser's native drop handling, so drops reach the host only through the
    ''' inserted script, hides script errors, loads the blank page and resets all state. Errors are
    ''' skipped line by line.
    ''' </summary>
    Private Sub UserControl_Initialize()
        On Error Resume Next

        'this is called when you create it ?
        With Web
            .AllowWebBrowserDrop = False
            .ScriptErrorsSuppressed = True
            .Navigate(New Uri(mstrAboutBlank))
            ' WebDoc2 is assigned here and again after each completed load, and the mouse, focus
            ' and context-menu handlers all depend on it.
            WebDoc2 = .Document

        End With

        myScript = Nothing
        ' Drop support is on by default, so every non-empty write gets the drop script.
        mbDroppedEventEnabled = True

        JunkData = ""

        msErrorDescription = ""

        myWebCommand = ""
        myWebEntryID = ""
        myWebDataID = ""
        myWebParam = ""
        myIsRightMouse = False

        mbIsLeftMouseDown = False
        msLeftMouseLink = ""
        mbIsDragging = False

        mbPrintBackgroundForceOn = False
        mbPrintBackgroundForceOff = False
        mbPrintPageSetupOverride = False
        msPrintPageSetupHeader = ""
        msPrintPageSetupFooter = ""

        msOldPageSetup_PrintBackground = ""
        msOldPageSetup_Header = ""
        msOldPageSetup_Footer = ""
        mbOldPageSetup_RestorePrintBackground = False
        mbOldPageSetup_RestoreHeader = False
        mbOldPageSetup_RestoreFooter = False

        ' The restore timer is created on demand by RestorePageSetup.
        mRestorePageSetupTimer = Nothing

        msValueData_PrintBackground = ""
        msValueData_Header = ""
        msValueData_Footer = ""
    End Sub
#End Region

#Region "  Objects"
    ''' <summary>
    ''' X and Y are in the document's client coordinates, the same as the page script's clientX and
    ''' clientY; returns "" when no element is there or on any error.
    ''' </summary>
    Public Function LinkAtPoint(ByVal X As Integer, ByVal Y As Integer) As String
        On Error GoTo L1

        Dim sRetVal As String

        Dim bodyElement As HtmlElement
        bodyElement = Me.Web.Document.GetElementFromPoint(New Point(X, Y))

        sRetVal = ElementLink(bodyElement)

L0:
        On Error Resume Next
        LinkAtPoint = sRetVal
        Exit Function

L1:
        sRetVal = ""
        Resume L0
    End Function

    ''' <summary>
    ''' Errors while focusing are skipped.
    ''' </summary>
    Public Sub SetFocus()
        On Error Resume Next
        Web.Focus()
    End Sub
#End Region


#Region "  Drop Though"
    ''' <summary>
    ''' The coordinates come from the page script's clientX and clientY, so they can go straight to
    ''' GetElementFromPoint to find the link under the drop.
    ''' </summary>
    Private Sub myScript_Dropped(ByVal X As Integer, ByVal Y As Integer, ByVal sData As String, ByVal bIsCopy As Boolean) Handles myScript.Dropped

        Dim sDroppedOnLink As String = ""
        Dim bodyElement As HtmlElement
        bodyElement = Me.Web.Document.GetElementFromPoint(New Point(X, Y))

        sDroppedOnLink = ElementLink(bodyElement)

        RaiseEvent Dropped(X, Y, sData, bIsCopy, sDroppedOnLink)
    End Sub
#End Region

    Private Sub Web_Navigating(ByVal sender As Object, ByVal e As WebBrowserNavigatingEventArgs) Handles Web.Navigating

        ' While hyperlinks are disabled, every navigation is cancelled and this handler raises no
        ' command. A left click on a command link then reaches the host through MouseUp and
        ' ProcessMouseClick instead.
        e.Cancel = mbDisableHyperlinks
        If mbDisableHyperlinks Then Return

        ' A left click on a command link resolves to a URL such as "about:blank#accOpen?EID=5",
        ' which ParseLink accepts. The navigation is then cancelled and both events fire with the
        ' right-button flag False and position 0,0. Other URLs load normally.
        Dim sLink As String = e.Url.ToString
        Dim sCommand As String
        Dim sEntryID As String
        Dim sDataID As String
        Dim sParam As String
        Dim sOwnerUid As String

        If sLink.Length > 0 Then

            sCommand = ""
            sEntryID = ""
            sDataID = ""
            sParam = ""
            sOwnerUid = ""

            If ParseLink(sLink, sCommand, sEntryID, sDataID, sParam, sOwnerUid) = 0 Then
                If sCommand.Length > 0 Then
                    e.Cancel = True
                    myWebCommand = sCommand
                    myWebEntryID = sEntryID
                    myWebDataID = sDataID
                    myWebParam = sParam
                    myIsRightMouse = False
                    Web.Focus()

                    RaiseEvent ExecuteCommand(Me, New ExecuteCommandEventArgs(myWebCommand, myWebEntryID, myWebDataID, myWebParam))
                    RaiseEvent ExecuteCommand2(Me, New ExecuteCommand2EventArgs(myWebCommand, myWebEntryID, myWebDataID, myWebParam, myIsRightMouse, 0, 0))
                End If
            End If

        End If
    End Sub

    Private Sub Web_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs) Handles Web.DocumentCompleted
        ' Keeps WebDoc2 on the document now shown, so its event handlers follow new pages.
        WebDoc2 = Web.Document
    End Sub
End Class
End Namespace
