' Runs the main form's search area and its search-results panel: the quick and advanced search
' inputs, the category drop-down, keyboard, wheel and mouse handling on panelSR, column-separator
' resizing, dragging contacts onto the folder and website trees, and the contact context menu.
' Handlers talk to each other through form fields. MouseDown records the hit entry in mlLastClick
' and mbSamePage for DoubleClick, and arms mbMouseDownSRContact so the next MouseMove starts a
' drag. A separator drag keeps its index in picSize.Tag until MouseUp commits it. During a contact
' drag, DragEnter, DragOver, DragLeave and GiveFeedback set the mbDropping flags, and
' QueryContinueDrag and DragDrop read them.
Imports OaApiModels.AccListBoxItem
Imports System.Drawing.Drawing2D
Imports QUAVABEX.CategoryControl
Imports QUAVABEX.GoogleMapsControl
Imports DorvaZa
Imports OaApiModels.Tasks
Imports OaApiServices
Imports OaApiServices.Contacts
Imports OaApiServices.Accounts
Imports OaApiServices.Email
Imports OaApiServices.LibraryUtilities
Imports Brush = System.Drawing.Brush
Imports Color = System.Drawing.Color
Imports Font = System.Drawing.Font
Imports Point = System.Drawing.Point

Namespace QUAVABEX
Partial Public Class DbmainFrm
    Inherits Form

#Region "SCLab button"
    ''' <summary>
    ''' Each SCLab label click passes the form and its own number to myPrefSearchCriteria; SCLab7
    ''' below does the same with 7.
    ''' </summary>
    Private Sub SCLab6_Click(sender As Object, e As EventArgs) Handles SCLab6.Click
        myPrefSearchCriteria(Me, 6)
    End Sub

    Private Sub SCLab7_Click(sender As Object, e As EventArgs) Handles SCLab7.Click
        myPrefSearchCriteria(Me, 7)
    End Sub
#End Region



#Region "Search Box"


    ''' <summary>
    ''' Focus in the quick search box makes cmdSearch2 the form's AcceptButton, so Enter runs the
    ''' quick search rather than the criteria search; any exception is swallowed.
    ''' </summary>
    Private Sub txtSearch2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch2.GotFocus
        Try
            Me.AcceptButton = Me.cmdSearch2
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' rbComboSC0 through rbComboSC6 share this pattern: focus makes cmdSearch1 the AcceptButton
    ''' and selects the whole text, so typing replaces the old criterion. With empty text both
    ''' values are 0.
    ''' </summary>
    Private Sub rbComboSC0_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbComboSC0.GotFocus
        Try
            Me.AcceptButton = Me.cmdSearch1
            rbComboSC0.SelStart = 0
            rbComboSC0.SelLength = rbComboSC0.Text.Length
        Catch ex As Exception

        End Try

    End Sub
    Private Sub rbComboSC1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbComboSC1.GotFocus
        Try
            Me.AcceptButton = Me.cmdSearch1
            rbComboSC1.SelStart = 0
            rbComboSC1.SelLength = rbComboSC1.Text.Length
        Catch ex As Exception

        End Try

    End Sub
    Private Sub rbComboSC2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbComboSC2.GotFocus
        Try
            Me.AcceptButton = Me.cmdSearch1
            rbComboSC2.SelStart = 0
            rbComboSC2.SelLength = rbComboSC2.Text.Length
        Catch ex As Exception

        End Try
    End Sub
    Private Sub rbComboSC3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbComboSC3.GotFocus
        Try
            Me.AcceptButton = Me.cmdSearch1
            rbComboSC3.SelStart = 0
            rbComboSC3.SelLength = rbComboSC3.Text.Length
        Catch ex As Exception

        End Try
    End Sub
    Private Sub rbComboSC4_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbComboSC4.GotFocus
        Try
            Me.AcceptButton = Me.cmdSearch1
            rbComboSC4.SelStart = 0
            rbComboSC4.SelLength = rbComboSC4.Text.Length
        Catch ex As Exception

        End Try
    End Sub
    Private Sub rbComboSC5_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbComboSC5.GotFocus
        Try
            Me.AcceptButton = Me.cmdSearch1
            rbComboSC5.SelStart = 0
            rbComboSC5.SelLength = rbComboSC5.Text.Length
        Catch ex As Exception

        End Try
    End Sub
    Private Sub rbComboSC6_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbComboSC6.GotFocus
        Try
            Me.AcceptButton = Me.cmdSearch1
            rbComboSC6.SelStart = 0
            rbComboSC6.SelLength = rbComboSC6.Text.Length
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Maps whichever of the three context option buttons is checked to the matching user setting.
    ''' If none is checked the setting is left as it was.
    ''' </summary>
    Public Sub SetSearchInFolder()
        Try
            If optSearchContext0.Checked Then
                gPBUserSettings.SetSearchInFolder_Current()
            ElseIf optSearchContext1.Checked Then
                gPBUserSettings.SetSearchInFolder_MyPhoneBook()
            ElseIf optSearchContext2.Checked Then
                gPBUserSettings.SetSearchInFolder_AllContacts()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Both search buttons hand the form to their search routine: cmdSearch1 to mySearch1 and
    ''' cmdSearch2 to mySearch2.
    ''' </summary>
    Private Sub cmdSearch1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch1.Click
        mySearch1(Me)
    End Sub

    Private Sub cmdSearch2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch2.Click
        mySearch2(Me)
    End Sub

    ''' <summary>
    ''' Enter and Leave on cmdSearch2, txtSearch2 and cboSearch2Field all toggle the field combo's
    ''' highlight through myTurnShortSearchOn, so it looks active while focus is within this group.
    ''' </summary>
    Private Sub cmdSearch2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch2.Enter
        myTurnShortSearchOn(True)
    End Sub

    Private Sub cmdSearch2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch2.Leave
        myTurnShortSearchOn(False)
    End Sub

    Private Sub txtSearch2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch2.Enter
        ' On Error Resume Next
        myTurnShortSearchOn(True)
        ' sender is typed Object, so .Text and the selection members are resolved late at run
        ' time. The text is selected only when there is some.
        With sender

            If .Text.Length > 0 Then

                .SelectionStart = 0
                .SelectionLength = .Text.Length

            End If

        End With
    End Sub

    Private Sub txtSearch2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch2.Leave
        myTurnShortSearchOn(False)
    End Sub

    ''' <summary>
    ''' Stores the chosen field name in the settings and is skipped while gPBUserSettings is
    ''' Nothing. Focus moves to the search text only when the user changed the combo, so a change
    ''' made in code does not steal focus.
    ''' </summary>
    Private Sub cboSearch2Field_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSearch2Field.SelectedIndexChanged
        Try
            If Not gPBUserSettings Is Nothing Then

                gPBUserSettings.Search2Field = cboSearch2Field.Text

                If cboSearch2Field.Focused Then
                    txtSearch2.Focus()
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cboSearch2Field_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSearch2Field.DropDown
        myTurnShortSearchOn(True)
    End Sub

    Public Sub cboSearch2Field_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSearch2Field.Enter
        myTurnShortSearchOn(True)
    End Sub

    Private Sub cboSearch2Field_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSearch2Field.Leave
        myTurnShortSearchOn(False)
    End Sub
    ''' <summary>
    ''' Window colours give the editable look and Control colours the inactive look.
    ''' </summary>
    Private Sub myTurnShortSearchOn(ByVal bTurnOn As Boolean)
        ' On Error Resume Next
        If bTurnOn Then
            cboSearch2Field.ForeColor = SystemColors.WindowText
            cboSearch2Field.BackColor = SystemColors.Window
        Else
            cboSearch2Field.ForeColor = SystemColors.ControlText
            cboSearch2Field.BackColor = SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' Chr(13) is the Enter key. The quick search runs here, and the key is then blanked and marked
    ''' handled so the text box does not process the carriage return itself.
    ''' </summary>
    Private Sub txtSearch2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch2.KeyPress
        ' On Error Resume Next
        Select Case e.KeyChar
            Case Chr(13)
                mySearch2(Me)
                e.KeyChar = Convert.ToChar(0)
                e.Handled = True
        End Select

    End Sub
#End Region

#Region "More Advanced Search"

    ''' <summary>
    ''' Saves the multi-category flag, then re-runs mySetupCats so the category setup follows the
    ''' new value.
    ''' </summary>
    Private Sub ctlMoreAdvSearch_ChangeMultiCats(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlMoreAdvSearch.ChangeMultiCats
        ' On Error Resume Next

        gPBUserSettings.AdvMultiCats = ctlMoreAdvSearch.EnableMultiCats
        mySetupCats(Me)

    End Sub

    Private Sub ctlMoreAdvSearch_ChangeOnAllCats(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlMoreAdvSearch.ChangeOnAllCats
        gPBUserSettings.AdvOnAllCats = ctlMoreAdvSearch.OnAllCats
    End Sub

    Private Sub ctlMoreAdvSearch_ChangeOrSearching(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlMoreAdvSearch.ChangeOrSearching
        gPBUserSettings.AdvOrSearch = ctlMoreAdvSearch.EnableOrSearching
    End Sub

    ''' <summary>
    ''' Closing only hides the control; its state and the saved settings remain.
    ''' </summary>
    Private Sub ctlMoreAdvSearch_CloseWindow(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctlMoreAdvSearch.CloseWindow
        ctlMoreAdvSearch.Visible = False
    End Sub
#End Region

#Region "Search Results"

#Region "Category Drop-Down"

    Private Sub dropCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dropCat.Click
        myDropCategory()
    End Sub

    ''' <summary>
    ''' Toggles a pop-up made of cmdReloadCats with tvCat under it. Both are shown and hidden as a
    ''' pair.
    ''' </summary>
    Private Sub myDropCategory()

        ' On Error Resume Next

        If tvCat.Visible Then

            tvCat.Visible = False

            cmdReloadCats.Visible = False

        Else

            ' Put the tree view underneath the search categories button:
            ' Determine the Parent.Left and Parent.Top as Windows screen coordinates from their
            ' ClientToScreen coordinates.
            Dim myPoint As Point = Me.PointToScreen(New Point(Me.ClientRectangle.Left, Me.ClientRectangle.Top))

            Dim ScrL As Integer = myPoint.X
            Dim ScrT As Integer = myPoint.Y

            ' Bottom-left corner of dropCat in screen coordinates. Example: with the client origin
            ' at (100,200) and this point at (340,450), X=240 and Y=250.
            Dim myPoint2 As Point = dropCat.PointToScreen(New Point(0, dropCat.Height))

            Dim X As Integer = myPoint2.X - ScrL

            Dim Y As Integer = myPoint2.Y - ScrT

            ' Pop-up width is twice the button width, clipped to the space right of X. Example:
            ' client width 800, X=600, button 150 gives W=300, which exceeds 200, so W=200.
            Dim W As Integer = dropCat.Width + dropCat.Width

            If W > (Me.ClientRectangle.Width - X) Then

                W = Me.ClientRectangle.Width - X

            End If

            cmdReloadCats.Left = X
            cmdReloadCats.Top = Y
            cmdReloadCats.Width = W

            ' The tree starts directly below the reload button, at the same left edge and width.
            Y += cmdReloadCats.Height

            tvCat.Left = X
            tvCat.Top = Y
            tvCat.Width = W
            ' Tree height is half the client height left below Y, using integer division. Example:
            ' client height 700 and Y=300 give 200.
            tvCat.Height = (Me.ClientRectangle.Height - Y) \ 2

            ' BringToFront lets both controls overlay whatever else sits at that spot on the form.
            cmdReloadCats.BringToFront()
            cmdReloadCats.Visible = True

            tvCat.BringToFront()
            tvCat.Visible = True

            ' Focus goes to the tree so arrow keys work at once.
            tvCat.Focus()


        End If

    End Sub

    Private Sub dropCat_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dropCat.GotFocus
        ' On Error Resume Next

        Me.AcceptButton = Me.cmdSearch1

    End Sub
#End Region

#Region "With Scroll Wheel"

    ''' <summary>
    ''' One wheel notch is taken as 120 units, using integer division. Delta 240 scrolls up two
    ''' rows. Delta 600 is 5 notches, capped at 3 rows. Delta 1080 is 9 notches, which exceeds 8, so
    ''' one page scrolls instead. Delta 60 gives 0 notches and nothing happens.
    ''' </summary>
    Private Sub panelSR_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelSR.MouseWheel
        Try
            If e.Delta > 0 Then
                ' mouse wheel value is positive - mouse wheel button is rotated away from the user
                ' Acknowledge one wheel click = 120, according to MSDN - this may not be true!
                ' Need to check that not spinning the wheel rapidly
                Dim nClicks As Integer = e.Delta \ 120
                If nClicks > 0 Then
                    If nClicks > 8 Then
                        mSRDisplay.ScrollPageUp()
                    Else
                        If nClicks > 3 Then
                            nClicks = 3
                        End If
                        For n = 1 To nClicks
                            mSRDisplay.ScrollUp()
                        Next
                    End If
                End If

            ElseIf e.Delta < 0 Then
                ' Mouse wheel is negative - rotated in the opposite direction.
                Dim nClicks As Integer = -e.Delta \ 120
                If nClicks > 0 Then
                    If nClicks > 8 Then
                        mSRDisplay.ScrollPageDown()
                    Else
                        If nClicks > 3 Then
                            nClicks = 3
                        End If
                        For n = 1 To nClicks
                            mSRDisplay.ScrollDown()
                        Next
                    End If
                End If
            End If

        Catch

        End Try

    End Sub
#End Region

#Region "Double Click"

    ''' <summary>
    ''' Acts only when the preceding MouseDown hit an entry (mlLastClick &gt;= 0) and left the page
    ''' unchanged, so a click that moved the view opens nothing. When edit-on-double-click applies
    ''' but mnuContact_Edit is disabled, nothing opens: review is not used as a fallback.
    ''' </summary>
    Private Sub panelSR_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panelSR.DoubleClick
        ' On Error Resume Next

        If mlLastClick >= 0 Then

            If mbSamePage Then

                If gPBUserSettings.EditOnDblClick And gPBUserRights.Contact_Edit Then

                    If mnuContact_Edit.Enabled Then

                        DbMainModContactEdit.EditContact(Me, "")

                    End If

                Else

                    ReviewContact(Me, "", False)

                End If

            End If

        End If

    End Sub
#End Region

#Region "Got Focus"
    ''' <summary>
    ''' With the button pad shown, its default button (miButtonPadDefault, 1-based) becomes the
    ''' accept button through SetPadButAccept's 0-based index. Default 3 of 5 gives index 2; an
    ''' out-of-range default gives index 0. Otherwise cmdSearch1 stops being the AcceptButton, so
    ''' Enter reaches panelSR_KeyPress.
    ''' </summary>
    Private Sub panelSR_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelSR.GotFocus
        ' On Error Resume Next

        If Me.ButtonPadVisible Then

            If miButtonPadDefault >= 1 And miButtonPadDefault <= miButtonPadCount Then
                SetPadButAccept(Me, miButtonPadDefault - 1)
            Else
                SetPadButAccept(Me, 0)
            End If

        Else

            If Me.AcceptButton Is Me.cmdSearch1 Then

                Me.AcceptButton = Nothing

            End If

        End If

        ' Redraws the current entry so its focused look updates; LostFocus does the same for the
        ' unfocused look.
        mSRDisplay.DrawDisplay(mSRDisplay.ActiveEntryIndex(AccPBSRDisplay.SearchResultIndex_Enum.Current))
    End Sub

#End Region

#Region "KeyPress"

    ''' <summary>
    ''' Handled becomes True only for keys that mySRPicKeyDown acts on.
    ''' </summary>
    Private Sub panelSR_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles panelSR.KeyDown

        If panelSR.Focused Then
            e.Handled = mySRPicKeyDown(e.KeyCode)
        End If
    End Sub

    ''' <summary>
    ''' Arrow and paging keys are normally used by the form for focus navigation. Marking them as
    ''' input keys lets them reach panelSR_KeyDown.
    ''' </summary>
    Private Sub panelSR_PreviewKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles panelSR.PreviewKeyDown

        If panelSR.Focused Then
            If Not e.IsInputKey Then
                If mySRPicKeyDown_IsInputKey(e.KeyCode) Then
                    e.IsInputKey = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Starts as True and is set to False for any key it does not act on. Each key it acts on
    ''' refocuses the panel after moving or removing the entry. Keys.Next is the Page Down key.
    ''' </summary>
    Private Function mySRPicKeyDown(ByVal KeyCode As Keys) As Boolean
        ' On Error Resume Next

        mySRPicKeyDown = True

        Select Case KeyCode

            Case System.Windows.Forms.Keys.Delete

                SRDisplay.RemoveActiveEntry(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                panelSR.Focus()

            Case System.Windows.Forms.Keys.Home
                SRDisplay.MoveToTop()
                panelSR.Focus()


            Case System.Windows.Forms.Keys.End
                SRDisplay.MoveToEnd()
                panelSR.Focus()


            Case System.Windows.Forms.Keys.PageUp
                SRDisplay.ScrollPageUp()
                panelSR.Focus()


            Case System.Windows.Forms.Keys.Next
                SRDisplay.ScrollPageDown()
                panelSR.Focus()


            Case System.Windows.Forms.Keys.Up
                SRDisplay.ScrollUp()
                panelSR.Focus()


            Case System.Windows.Forms.Keys.Down
                SRDisplay.ScrollDown()
                panelSR.Focus()

            Case System.Windows.Forms.Keys.Left

                mySRPicKeyDown = False

            Case System.Windows.Forms.Keys.Right

                mySRPicKeyDown = False

            Case Else

                mySRPicKeyDown = False
        End Select
    End Function

    ' give positive response for keys that should not be treated as ordinary chars
    ' and will be filtered by panelSR_PreviewKeyDown()
    Private Function mySRPicKeyDown_IsInputKey(ByVal KeyCode As Keys) As Boolean

        ' On Error Resume Next

        Select Case KeyCode

            ' This list must match the keys mySRPicKeyDown acts on. Left and Right fall through
            ' and return the default False.
            Case System.Windows.Forms.Keys.Delete, System.Windows.Forms.Keys.Home, System.Windows.Forms.Keys.End, _
                    System.Windows.Forms.Keys.PageUp, System.Windows.Forms.Keys.Next, _
                    System.Windows.Forms.Keys.Up, System.Windows.Forms.Keys.Down

                mySRPicKeyDown_IsInputKey = True

            Case System.Windows.Forms.Keys.Left, System.Windows.Forms.Keys.Right

        End Select
    End Function

#End Region

#Region "Lost Focus"

    ''' <summary>
    ''' Redraws the current entry so it loses its focused look.
    ''' </summary>
    Private Sub panelSR_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelSR.LostFocus
        mSRDisplay.DrawDisplay(mSRDisplay.ActiveEntryIndex(AccPBSRDisplay.SearchResultIndex_Enum.Current))
    End Sub

#End Region

#Region "Press Key"

    ''' <summary>
    ''' Enter opens the current contact for editing or review. Unlike the double-click path, it
    ''' checks neither mlLastClick nor whether mnuContact_Edit is enabled. Space toggles the current
    ''' entry's check mark and redraws it.
    ''' </summary>
    Private Sub panelSR_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles panelSR.KeyPress
        ' On Error Resume Next


        Select Case e.KeyChar

            Case Chr(13)

                If gPBUserSettings.EditOnDblClick And gPBUserRights.Contact_Edit Then

                    DbMainModContactEdit.EditContact(Me, "")

                Else

                    ReviewContact(Me, "", False)

                End If

            Case Chr(32)

                mSRDisplay.ToggleActiveChecked(AccPBSRDisplay.SearchResultIndex_Enum.Current)
                mSRDisplay.DrawDisplay(mSRDisplay.ActiveEntryIndex(AccPBSRDisplay.SearchResultIndex_Enum.Current))

        End Select

    End Sub

#End Region

#Region "Mouse Down"

    Private Sub panelSR_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelSR.MouseDown

        ' On Error Resume Next


        Dim X As Int32 = e.X
        Dim Y As Int32 = e.Y
        Dim nPage As Int32
        Dim nSeparator As Int32
        Dim nColumn As Int32

        mbMouseDownSRContact = False

        Me.ActiveControl = panelSR

        nPage = mSRDisplay.CurrentPage
        ' The extend flag is True only when Shift is the sole modifier held. The returned value
        ' drives the later branches and panelSR_DoubleClick.
        mlLastClick = mSRDisplay.MoveToPoint(X, Y, Control.ModifierKeys = Keys.Shift)

        ' Records whether the click moved the view to another page; double-click uses this.
        If nPage = mSRDisplay.CurrentPage Then
            mbSamePage = True
        Else
            mbSamePage = False
        End If

        ' On a -2 result the X position is mapped to a column, but only when it is not on a
        ' separator. The results are then sorted by that column's data ID. A column of 0 means no
        ' sort.
        If mlLastClick = -2 Then

            nColumn = 0
            If mSRDisplay.SeparatorByXPos(X) <= 0 Then
                nColumn = mSRDisplay.ColumnByXPos(X)
            End If

            If nColumn > 0 Then

                mySortSearchResult(Me, mSRDisplay.ColumnDataID(nColumn))

            End If


        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then

            ' A left press on a separator starts a resize. picSize becomes a 1-pixel full-height
            ' line at the separator, and Tag keeps the separator index for MouseMove and MouseUp.
            nSeparator = mSRDisplay.SeparatorByXPos(X)

            If nSeparator > 0 Then

                mbDraggingSRSeparator = True

                picSize.Tag = nSeparator.ToString
                picSize.Left = panelSR.Left + mSRDisplay.SeparatorInPixels(nSeparator)
                picSize.Width = 1
                picSize.Top = 0
                picSize.Height = panelSR.Height - picSize.Top
                picSize.Visible = True
                picSize.BringToFront()

            Else
                mbDraggingSRSeparator = False
                ' A press on an entry only arms a drag; DoDragDrop starts on the next MouseMove.
                If mlLastClick >= 0 Then
                    mbMouseDownSRContact = True
                End If
            End If

        End If
    End Sub

#End Region

#Region "Mouse Move"

    Private Sub panelSR_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelSR.MouseMove

        ' On Error Resume Next

        Dim picLeft As Int32
        Dim X As Int32 = e.X

        ' The arm flag is cleared first so the drag starts once. DoDragDrop does not return until
        ' the drag ends. The placeholder text may be replaced in QueryContinueDrag when dropping
        ' outside the form's own targets.
        If mbMouseDownSRContact Then

            mbMouseDownSRContact = False
            mbDraggingSRContact = True

            picSize.Visible = False

            mDragdropContactData = New System.Windows.Forms.DataObject()
            mDragdropContactData.SetText("Office Accelerator Contact")

            ' The drag starts over panelSR, so only mbDroppingOnSR starts True.
            mbDroppingOK = False
            mbDroppingOnFolders = False
            mbDroppingOnSR = True

            panelSR.DoDragDrop(mDragdropContactData, System.Windows.Forms.DragDropEffects.Copy Or DragDropEffects.Move)

        ElseIf mbDraggingSRSeparator Then

            Dim nSep As Int32
            Dim nLeftMinX As Int32
            Dim nRightMinX As Int32

            ' Clamps the line to at least 50 px right of the previous separator (or the panel's
            ' left edge) and at most 50 px left of the next one (or the right edge). Example:
            ' previous at 200 and next at 400 turn X=230 into 250 and X=380 into 350.
            picLeft = X

            ' Val gives 0 for an empty or non-numeric Tag, which takes the first-separator branch.
            nSep = Val(picSize.Tag)

            If nSep <= 1 Then

                nLeftMinX = 50

            Else

                nLeftMinX = mSRDisplay.SeparatorInPixels(nSep - 1) + 50

            End If

            If picLeft < nLeftMinX Then

                picLeft = nLeftMinX

            Else

                If nSep >= mSRDisplay.ColumnCount - 1 Then

                    nRightMinX = panelSR.ClientRectangle.Width - 50

                Else

                    nRightMinX = mSRDisplay.SeparatorInPixels(nSep + 1) - 50

                End If

                If picLeft > nRightMinX Then

                    picLeft = nRightMinX

                End If

            End If

            ' Converts from panel coordinates to the parent's coordinates, where picSize is
            ' positioned.
            picLeft = panelSR.Left + picLeft

            ' Moves the line only when the position changed, avoiding needless relayout.
            If picSize.Left <> picLeft Then
                picSize.Left = picLeft
            End If


        Else

            ' Hover only: shows the resize cursor over a separator.
            picSize.Visible = False

            If mSRDisplay.SeparatorByXPos(X) <= 0 Then

                panelSR.Cursor = Cursors.Default

            Else

                panelSR.Cursor = Cursors.SizeWE

            End If

        End If

    End Sub

#End Region

#Region "Drag"

    Private Sub panelSR_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles panelSR.QueryContinueDrag

        Try

            ' Acts only at the drop moment. For drops on the trees or back on panelSR the data is
            ' left as is, and the trees handle their own drop.
            If e.Action = Windows.Forms.DragAction.Drop Then

                If mbDraggingSRContact Then

                    If mbDroppingOnFolders Then

                    ElseIf mbDroppingOnSR Then

                        mbDroppingOnSR = False

                    ElseIf mbDroppingOK Then

                        ' For any other target that accepts the drop, the placeholder text is
                        ' replaced by QuickAddressText of the current entry. If the entry ID fails
                        ' the "B" GUID check, the text is empty.
                        mbDroppingOK = False

                        mbDraggingSRContact = False
                        Dim sEntryID = mSRDisplay.ActiveEntryID(AccPBSRDisplay.SearchResultIndex_Enum.Current)

                        Dim mDragdropContactText As String = ""
                        If AccGuidHelper.IsValidGuid(sEntryID, "B") Then

                            mDragdropContactText = QuickAddressText(Me, sEntryID, Nothing)

                        End If
                        Me.mDragdropContactData.SetText(mDragdropContactText)

                    End If

                End If

            End If

        Catch ex As Exception


        End Try


    End Sub

    ''' <summary>
    ''' Records whether the target under the pointer currently accepts the drop; QueryContinueDrag
    ''' reads this.
    ''' </summary>
    Private Sub panelSR_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles panelSR.GiveFeedback

        If e.Effect = System.Windows.Forms.DragDropEffects.None Then

            mbDroppingOK = False

        Else

            mbDroppingOK = True

        End If

    End Sub

#End Region

#Region "Mouse Up"

    Private Sub panelSR_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelSR.MouseUp

        ' On Error Resume Next

        Dim nSep As Int32
        Dim X As Int32
        Dim Y As Int32
        Dim nSeparatorNow As Int32
        Dim myPoint As Point
        Dim myPoint2 As Point

        ' Any mouse release ends a pending or running contact drag.
        mbMouseDownSRContact = False
        mbDraggingSRContact = False

        If mbDraggingSRSeparator Then

            mbDraggingSRSeparator = False
            picSize.Visible = False

            nSep = Val(picSize.Tag)

            ' Only separators 1 to ColumnCount-1 are committed.
            If nSep >= 1 And nSep < mSRDisplay.ColumnCount Then

                ' Stores the separator as parts per thousand of the panel width. Example: 300 px
                ' into a 1200 px panel gives 250. The table redraws fully (-1) only if this value
                ' changed.
                nSeparatorNow = CInt((picSize.Left - panelSR.Left) * 1000 / panelSR.Width)

                If mSRDisplay.SeparatorInPercent(nSep) <> nSeparatorNow Then

                    mSRDisplay.SeparatorInPercent(nSep) = nSeparatorNow

                    mSRDisplay.DrawDisplay(-1)

                End If


            End If

        End If

        panelSR.Cursor = Cursors.Default

        ' Right-click with no modifier, at least one result and the app not busy shows the contact
        ' menu.
        If e.Button = Windows.Forms.MouseButtons.Right Then

            If Control.ModifierKeys = 0 Then

                If mSRDisplay.ContactCount(AccPBSRDisplay.SearchResultIndex_Enum.Current) > 0 Then

                    If IsAppStatusBusy Then

                    Else

                        X = e.X
                        Y = e.Y

                        myPoint = panelSR.PointToScreen(New Point(0, 0))

                        myPoint2 = Me.PointToScreen(New Point(Me.ClientRectangle.Left, Me.ClientRectangle.Top))

                        ' Converts the click from panel to form client coordinates. Example: panel
                        ' screen origin (120,300), form client origin (100,250) and a click at
                        ' (40,10) give (60,60).
                        X = myPoint.X - myPoint2.X + X
                        Y = myPoint.Y - myPoint2.Y + Y

                        myShowContextMenu(mnuContact, X, Y)

                    End If

                End If

            End If

        End If

        panelSR.Cursor = Cursors.Default

    End Sub

#End Region

#Region "Paint"

    Private Sub panelSR_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panelSR.Paint
        Try
            ' Redraws the whole table on every paint; errors are swallowed.
            mSRDisplay.DrawDisplay(-1)
        Catch

        End Try
    End Sub
#End Region

#End Region

#Region "Folders"

#Region "Combo"

    Private Sub cboFolders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboFolders.SelectedIndexChanged
        ' On Error Resume Next

        If Me.Visible Then

            If cboFolders.Visible Then

                gPBUserSettings.FolderGroup = cboFolders.Text

                ReloadFoldersNet(Me)

            End If

        End If
    End Sub

#End Region

#Region "Folder Options"

    Private Sub cmdFoldersOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFoldersOptions.Click
        FolderOptionsNet(Me)
    End Sub
#End Region

#Region "GotFocus"

    ''' <summary>
    ''' Shared by all four trees: clears cmdSearch1 as AcceptButton so Enter goes to the tree.
    ''' </summary>
    Private Sub tvFolders_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvFolders.GotFocus, tvWebsites.GotFocus, tvCampaigns.GotFocus, tvCampaignGroups.GotFocus

        ' On Error Resume Next

        If Me.AcceptButton Is Me.cmdSearch1 Then

            Me.AcceptButton = Nothing

        End If

    End Sub

#End Region

#Region "KeyPress"

    Private Sub tvFolders_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles tvFolders.KeyPress
        ' On Error Resume Next

        Select Case e.KeyChar
            ' Enter toggles the selected folder node open or closed; with no selection it does
            ' nothing.
            Case Chr(13)
                Dim Trn As System.Windows.Forms.TreeNode
                Trn = tvFolders.SelectedNode
                If Not Trn Is Nothing Then
                    If Trn.IsExpanded Then
                        Trn.Collapse()
                    Else
                        Trn.Expand()
                    End If
                End If

        End Select

    End Sub

#End Region

#Region "DragEnter"

    ''' <summary>
    ''' Shared by panelSR and both trees; sender chooses which flag to set. Only a contact drag
    ''' started in panelSR sets a flag. The drop effect is set in DragOver.
    ''' </summary>
    Private Sub tvFolders_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelSR.DragEnter, tvFolders.DragEnter, tvWebsites.DragEnter

        If sender Is tvFolders OrElse sender Is tvWebsites Then

            If mbDraggingSRContact Then

                mbDroppingOnFolders = True

            Else

                mbDroppingOnFolders = False

            End If

        Else

            If mbDraggingSRContact Then

                mbDroppingOnSR = True

            Else

                mbDroppingOnSR = False

            End If

        End If

    End Sub

    ''' <summary>
    ''' Leaving a target clears only that target's flag.
    ''' </summary>
    Private Sub tvFolders_DragLeave(ByVal sender As Object, ByVal e As EventArgs) Handles panelSR.DragLeave, tvFolders.DragLeave, tvWebsites.DragLeave

        If sender Is tvFolders OrElse sender Is tvWebsites Then

            mbDroppingOnFolders = False

        Else

            mbDroppingOnSR = False

        End If

    End Sub

#End Region

#Region "DragOver"

    ''' <summary>
    ''' During a contact drag, Shift alone selects Move and anything else selects Copy. Other drags
    ''' keep whatever effect they arrive with.
    ''' </summary>
    Private Sub tvFolders_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panelSR.DragOver, tvFolders.DragOver, tvWebsites.DragOver

        If sender Is tvFolders OrElse sender Is tvWebsites Then

            If mbDraggingSRContact Then

                mbDroppingOnFolders = True

                If Control.ModifierKeys = Keys.Shift Then

                    e.Effect = DragDropEffects.Move

                Else

                    e.Effect = DragDropEffects.Copy

                End If

            Else

                mbDroppingOnFolders = False

            End If

        Else

            If mbDraggingSRContact Then

                mbDroppingOnSR = True

                If Control.ModifierKeys = Keys.Shift Then

                    e.Effect = DragDropEffects.Move

                Else

                    e.Effect = DragDropEffects.Copy

                End If

            Else

                mbDroppingOnSR = False

            End If

        End If

    End Sub

#End Region

#Region "DragDrop"

    Private Sub tvFolders_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvFolders.DragDrop, tvWebsites.DragDrop

        Dim X As Int32
        Dim Y As Int32
        Dim myPoint As Point

        mbDroppingOnFolders = False

        If mbDraggingSRContact Then

            ' Clearing the flag ends the contact drag once the drop is handled here.
            mbDraggingSRContact = False

            X = e.X
            Y = e.Y

            Dim bShiftIsDown = (Control.ModifierKeys = Keys.Shift)

            Dim tn As TreeNode
            Dim bTnIsFolder As Boolean = False

            If sender Is tvFolders Then

                bTnIsFolder = True

                ' Drop coordinates are in screen space, so the tree's screen origin is subtracted
                ' before GetNodeAt. Example: tree at (50,120) and a drop at (90,160) test point
                ' (40,40).
                myPoint = tvFolders.PointToScreen(New Point(0, 0))

                tn = tvFolders.GetNodeAt(X - myPoint.X, Y - myPoint.Y)

            Else

                myPoint = tvWebsites.PointToScreen(New Point(0, 0))

                tn = tvWebsites.GetNodeAt(X - myPoint.X, Y - myPoint.Y)

            End If

            ' Dropping on empty space, with no node, does nothing.
            If Not tn Is Nothing Then

                Dim sListKey As String = tn.Name

                Dim sListText As String = tn.Text

                If bTnIsFolder Then

                    ' Adds the results to the folder; Shift held alone marks the drop as a move.
                    AddSRToFolderOrListNet(Me, sListKey, sListText, False, bShiftIsDown)

                Else

                    ' A website drop needs a site selected in cboWebsites; its ItemKey is passed
                    ' as the folder name.
                    If Not cboWebsites.SelectedItem Is Nothing Then

                        Dim sFolderName As String = CType(cboWebsites.SelectedItem, AccListBoxItem).ItemKey

                        myAddSRToWebsiteFolder(Me, sFolderName, sListKey, sListText, False)

                    End If

                End If


            End If

        End If

    End Sub

#End Region

#End Region

#Region "Context menu helper functions"
    ''' <summary>
    ''' Holds the open context menu. When it hides, the field and the form's ContextMenuStrip are
    ''' both cleared, releasing it.
    ''' </summary>
    Private WithEvents mContextMenuStrip As ContextMenuStrip

    Private Sub mContextMenuStrip_VisibleChanged(sender As Object, e As System.EventArgs) Handles mContextMenuStrip.VisibleChanged

        If Not mContextMenuStrip.Visible Then

            mContextMenuStrip = Nothing
            Me.ContextMenuStrip = Nothing

        End If


    End Sub

    ''' <summary>
    ''' Has myCreateContextMenu fill uContextMenuStrip through ByRef and returns that function's
    ''' code. The menu shows at the point in form client coordinates only for code 0 and a
    ''' non-Nothing strip. An exception returns -720.
    ''' </summary>
    Private Function myShowContextMenu(ByRef uMainMenu As ToolStripMenuItem, _
                                    ByVal MouseX As Int32, _
                                    ByVal MouseY As Int32) As Int32

        Dim uContextMenuStrip As ContextMenuStrip
        Dim nReturnValue As Int32

        Try

            uContextMenuStrip = Nothing

            nReturnValue = myCreateContextMenu(uContextMenuStrip, uMainMenu)
            myShowContextMenu = nReturnValue

            If nReturnValue = 0 Then

                If uContextMenuStrip IsNot Nothing Then

                    mContextMenuStrip = uContextMenuStrip

                    mContextMenuStrip.Show(Me, MouseX, MouseY)

                End If

            End If

        Catch ex As Exception

            myShowContextMenu = -720

        End Try

    End Function


    ''' <summary>
    ''' Main menu whose top-level items receive forwarded context clicks.
    ''' </summary>
    Private WithEvents mContextMainMenu As ToolStripMenuItem

    Private Sub myContextMenuClicked(ByVal sender As Object, _
                                    ByVal e As System.EventArgs)

        Dim uContextMenuItem As ToolStripMenuItem
        Dim uMainMenuItem As ToolStripItem

        If TypeOf sender Is ToolStripMenuItem Then

            If mContextMainMenu IsNot Nothing Then

                uContextMenuItem = sender

                ' Finds the first top-level main menu item with the same Text and runs its click
                ' handler. Submenus are not searched, and a duplicate text only reaches the first
                ' match.
                For Each uMainMenuItem In mContextMainMenu.DropDownItems

                    If TypeOf uMainMenuItem Is ToolStripMenuItem Then

                        If uMainMenuItem.Text = uContextMenuItem.Text Then

                            uMainMenuItem.PerformClick()

                            Exit Sub

                        End If

                    End If

                Next

            End If

        End If


    End Sub

#End Region

End Class
End Namespace
