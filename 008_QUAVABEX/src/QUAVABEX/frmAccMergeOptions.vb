' Shows a dialog where the user picks where merge output goes (document, default printer, another
' printer or email) and which block of contacts to process. SetupForm must run before the form is
' shown: it stores the options in mMergeOptions, fills the printer list, range boxes and email
' controls from them, and shrinks the form around hidden sections. On OK the inputs are validated,
' the choices are written into mMergeOptions, IsOK becomes True and the form hides. Cancel hides
' the form with IsOK False. The range buttons page through contacts in blocks of the range size.
Namespace QUAVABEX
Public Class frmAccMergeOptions

    ''' <summary>
    ''' Set only when SetupForm hits a runtime error; read it when SetupForm returns a non-zero
    ''' value.
    ''' </summary>
    Private msErrorDescription As String
    ''' <summary>
    ''' Reset to False by SetupForm, by Cancel and at the start of OK, so it is True only after an
    ''' OK that passed every check.
    ''' </summary>
    Private mbIsOK As Boolean
    Private mMergeOptions As AccMenuMergeOptions
    ''' <summary>
    ''' Starts as the printer named in the options, falls back to the system default printer, and on
    ''' OK holds the printer picked in the combo.
    ''' </summary>
    Private msPrinterDeviceName As String
    '------------------------------------------------------------------
    Public ReadOnly Property ErrorDescription() As String
        '------------------------------------------------------------------
        Get
            ErrorDescription = msErrorDescription
        End Get
    End Property
    '------------------------------------------------------------------
    Public ReadOnly Property IsOK() As Boolean
        '------------------------------------------------------------------
        Get
            IsOK = mbIsOK
        End Get
    End Property


    '------------------------------------------------------------------
    Public Function SetupForm(ByRef uMergeOptions As AccMenuMergeOptions) As Integer
        '------------------------------------------------------------------

        Const cProcName As String = "SetupForm"
        ' Returns 0 on success, because lResult is never assigned on the normal path, and -134 on
        ' any runtime error, with ErrorDescription holding the message.
        Dim lResult As Integer
        On Error GoTo Exception
        Dim sName As String = ""
        Dim sDefaultPrinter As String = ""
        Dim i As Integer
        Dim lDeltaHeight As Integer
        Dim lRangeStart As Integer
        Dim lRangeEnd As Integer
        Dim lRangeSize As Integer
        Dim lTotalContactCount As Integer
        Dim bFoundPrinter As Boolean


        ' Cleared so a form that is set up again does not report an earlier OK.
        mbIsOK = False
        Me.Icon = My.Resources.ico101
        mMergeOptions = uMergeOptions
        With mMergeOptions

            'get Printer setup 
            msPrinterDeviceName = .PrinterDeviceName
            Me.optSendOutputTo1.Visible = Not .NoPrinterDefault
            If .NoPrinterDefault = False Then
                Dim uPrinters As New System.Drawing.Printing.PrinterSettings
                ' A new PrinterSettings instance describes the system default printer, so
                ' PrinterName is the default printer's name.
                sDefaultPrinter = uPrinters.PrinterName
                If sDefaultPrinter IsNot Nothing Then
                    Me.optSendOutputTo1.Text = Me.optSendOutputTo1.Text & " (" & sDefaultPrinter & ")"
                    ' The default printer becomes the preselected name only when the options named
                    ' no printer.
                    If msPrinterDeviceName.Length = 0 Then
                        msPrinterDeviceName = sDefaultPrinter
                    End If
                Else
                    sDefaultPrinter = ""
                End If

            End If
            Me.optSendOutputTo2.Visible = Not .NoPrinterOther
            Me.cboPrinter.Visible = Not .NoPrinterOther
            If .NoPrinterOther = False Then
                Me.cboPrinter.Items.Clear()
                For Each sName In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    Me.cboPrinter.Items.Add(sName)
                Next
                bFoundPrinter = False
                ' The combo selection is tried in order: the stored printer name, then the default
                ' printer, then the first entry. With no installed printers nothing is selected,
                ' and OK reports that.
                If msPrinterDeviceName.Length > 0 Then
                    For i = 0 To Me.cboPrinter.Items.Count - 1
                        If Me.cboPrinter.Items(i).ToString = msPrinterDeviceName Then
                            Me.cboPrinter.SelectedIndex = i
                            bFoundPrinter = True
                            Exit For
                        End If
                    Next
                End If
                If bFoundPrinter = False And sDefaultPrinter.Length > 0 Then
                    For i = 0 To Me.cboPrinter.Items.Count - 1
                        If Me.cboPrinter.Items(i).ToString = sDefaultPrinter Then
                            Me.cboPrinter.SelectedIndex = i
                            bFoundPrinter = True
                            Exit For
                        End If
                    Next
                End If
                If bFoundPrinter = False And Me.cboPrinter.Items.Count > 0 Then Me.cboPrinter.SelectedIndex = 0
            End If
            Me.optRange0.Checked = True
            Me.optRange1.Checked = False
            ' The range section applies only to non-quick merges with more than one contact;
            ' otherwise it is hidden and OK uses the full list 1..total.
            If .IsQuick = False And .TotalContactCount > 1 Then
                Me.fraDoc.Visible = True
                lRangeStart = .RangeStart
                lRangeEnd = .RangeEnd
                lTotalContactCount = .TotalContactCount
                ' Stored values are clamped into 1..total. Example with 250 contacts and range
                ' size 100: start 0 becomes 1 and an end of 0 becomes 1+100-1 = 100. Start 200
                ' with end 0 gives 250, since the 100 requested exceeds the 51 contacts left.
                If lRangeStart <= 0 Or lRangeStart > lTotalContactCount Then lRangeStart = 1
                If lRangeEnd < lRangeStart Or lRangeEnd > lTotalContactCount Then
                    If .RangeSize <= lTotalContactCount - lRangeStart + 1 Then
                        lRangeEnd = lRangeStart + .RangeSize - 1
                    Else
                        lRangeEnd = lTotalContactCount
                    End If
                End If
                ' A range size of 0 or less would make the computed end start-1, so the end is
                ' raised to the start.
                If lRangeEnd < lRangeStart Then lRangeEnd = lRangeStart
                Me.txtRangeStart.Text = lRangeStart.ToString()
                Me.txtRangeEnd.Text = lRangeEnd.ToString()
                If .RangeIsSelect Then
                    Me.optRange0.Checked = False
                    Me.optRange1.Checked = True
                End If
                lRangeSize = .RangeSize
                ' A missing or non-positive block size is shown as 100, the same default OK
                ' applies.
                If lRangeSize <= 0 Then lRangeSize = 100
                Me.txtRangeSize.Text = lRangeSize.ToString()
                Me.optRange0.Text = Me.optRange0.Text & " (" & .TotalContactCount.ToString() & " contacts)"
            Else
                Me.fraDoc.Visible = False
            End If


            'The option to mail merge to email will only be visible when the option was passed as True
            Me.optSendOutputTo3.Visible = .CanEmailMerge
            ' Email extras are hidden first and shown only when the options permit both email
            ' merge and that particular extra.
            Me.lblEmailSubject.Visible = False
            Me.txtEmailSubject.Visible = False
            Me.chkEmailAtt.Visible = False
            If .CanEmailMerge Then
                If .CanEmailSubject Then
                    Me.lblEmailSubject.Visible = True
                    Me.txtEmailSubject.Visible = True
                    Me.txtEmailSubject.Text = .EmailSubject
                End If
                If .CanEmailAsAttachment Then
                    Me.chkEmailAtt.Visible = True
                    Me.chkEmailAtt.Checked = .EmailAsAttachment
                End If
            End If
            ' An output radio button is checked only if its target is stored and the option is
            ' available; if none ends up checked, document output is chosen.
            Me.optSendOutputTo0.Checked = .IsSendOutputToDocument()
            Me.optSendOutputTo1.Checked = .IsSendOutputToDefaultPrinter() And .NoPrinterDefault = False
            Me.optSendOutputTo2.Checked = .IsSendOutputToOtherPrinter() And .NoPrinterOther = False
            Me.optSendOutputTo3.Checked = .IsSendOutputToEmail() And .CanEmailMerge = True
            If Me.optSendOutputTo0.Checked = False And Me.optSendOutputTo1.Checked = False And Me.optSendOutputTo2.Checked = False And Me.optSendOutputTo3.Checked = False Then
                Me.optSendOutputTo0.Checked = True
            End If

            If .IsQuick Then
                ' In quick mode the form is cut so it ends at the top of fraDoc.
                ' ClientRectangle.Height - fraDoc.Top is the height from the range frame to the
                ' bottom of the client area.
                Me.Height = Me.Height - (Me.ClientRectangle.Height - Me.fraDoc.Top)
            End If

            If .CanEmailMerge = False Then
                ' Without email merge, the vertical span from the bottom of the printer combo to
                ' the bottom of the subject box is removed. fraMerge shrinks, fraDoc moves up by
                ' the same amount and the form shrinks with them.
                lDeltaHeight = Me.txtEmailSubject.Top + Me.txtEmailSubject.Height - (Me.cboPrinter.Top + Me.cboPrinter.Height)
                Me.fraMerge.Height = Me.fraMerge.Height - lDeltaHeight
                Me.fraDoc.Top = Me.fraDoc.Top - lDeltaHeight
                Me.Height = Me.Height - lDeltaHeight
            End If

        End With

' Both paths end here, so the result is returned whether or not an error occurred.
Exitproc:
        On Error Resume Next
        SetupForm = lResult
        Exit Function
Exception:
        msErrorDescription = Err.Description
        lResult = -134
        Resume Exitproc
    End Function
    '------------------------------------------------------------------
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        '------------------------------------------------------------------

        On Error Resume Next
        ' Hide rather than close, so the caller can still read IsOK afterwards.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        mbIsOK = False
        Me.Hide()

    End Sub

    '------------------------------------------------------------------
    Private Sub cmdOK_Click(sender As System.Object, e As System.EventArgs) Handles cmdOK.Click
        '------------------------------------------------------------------
        On Error Resume Next
        ' Validation runs in stages, each guarded by bOK. The first failure records a message and
        ' skips the later checks, and the options are changed only when every stage passes.
        Dim iTotalContacts As Integer
        Dim iWordStart As Integer
        Dim iWordEnd As Integer
        Dim iRangeSize As Integer
        Dim bUseRange As Boolean
        Dim sMsg As String = ""

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        mbIsOK = False
        Dim bOK As Boolean = True
        With mMergeOptions

            iTotalContacts = .TotalContactCount
            ' These defaults cover the whole contact list when no range is selected or the range
            ' section is hidden.
            iWordStart = 1 'aka Range start
            iWordEnd = iTotalContacts 'aka Range end
            iRangeSize = .RangeSize
            bUseRange = False

            'create docs for contacts = range... 
            'validate number range ...

            If .IsQuick = False AndAlso .TotalContactCount > 1 Then
                If Me.optRange1.Checked Then
                    bUseRange = True
                    ' Val reads the leading number of the text, so blank or non-numeric input
                    ' becomes 0 and fails the start check below.
                    iWordStart = CInt(Val(Me.txtRangeStart.Text))
                    iWordEnd = CInt(Val(Me.txtRangeEnd.Text))
                    iRangeSize = CInt(Val(Me.txtRangeSize.Text))
                    ' With 250 contacts, a range of 201 to 400 has its end clipped to 250, while a
                    ' start of 300, of 0, or above the end is rejected with a message.
                    If iWordStart < 1 OrElse iWordStart > iWordEnd OrElse iWordStart > iTotalContacts Then
                        sMsg = "The specified range is invalid." & Environment.NewLine & Environment.NewLine _
                            & "The values must be between 1 and " & iTotalContacts.ToString() & "."
                        bOK = False
                    ElseIf iWordEnd > iTotalContacts Then
                        iWordEnd = iTotalContacts
                    End If
                    ' A non-positive block size falls back to 100, as in SetupForm.
                    If iRangeSize <= 0 Then iRangeSize = 100
                End If
            End If

            'if printer... prompt and validate             
            If bOK Then

                If Me.optSendOutputTo2.Checked = True Then
                    ' SelectedIndex is -1 when no printer is chosen. The message depends on
                    ' whether any printers are listed at all.
                    If Me.cboPrinter.SelectedIndex >= 0 Then
                        msPrinterDeviceName = Me.cboPrinter.SelectedItem.ToString()
                    Else
                        If Me.cboPrinter.Items.Count > 0 Then
                            sMsg = "Please select a printer or change your printing option."
                        Else
                            sMsg = "There are no available printers. Please change your printing option."
                        End If
                        bOK = False
                    End If
                End If

            End If


            'if email too many contacts 
            If bOK Then

                ' The 100-contact email limit is checked on end - start + 1. With no range
                ' selected that is every contact, so 250 contacts are refused, while a range of
                ' 101 to 200 counts as 100 and passes.
                If .IsQuick = False Then
                    If Me.optSendOutputTo3.Checked = True Then
                        Dim iRangeTotal As Integer = iWordEnd - iWordStart + 1

                        If iRangeTotal > 100 Then
                            sMsg = "Email merge is limited to 100 contacts at a time." & Environment.NewLine & Environment.NewLine _
                                & "To send emails to more than 100 contacts at a time, use the OA Email Marketing feature."
                            bOK = False
                        End If


                    End If
                End If


            End If

            'OK .... 
            If bOK Then
                ' Only one target is stored, checked in order: email, other printer, default
                ' printer, otherwise document. The subject and attachment flag are stored only
                ' when the options allow them.
                If Me.optSendOutputTo3.Checked = True Then
                    .SendOutputToEmail()
                    If .CanEmailSubject = True Then .EmailSubject = Me.txtEmailSubject.Text
                    If .CanEmailAsAttachment = True Then .EmailAsAttachment = Me.chkEmailAtt.Checked
                ElseIf Me.optSendOutputTo2.Checked = True Then
                    .SendOutputToOtherPrinter()
                    .PrinterDeviceName = msPrinterDeviceName
                ElseIf Me.optSendOutputTo1.Checked = True Then
                    .SendOutputToDefaultPrinter()
                Else
                    .SendOutputToDocument()
                End If
                ' Range values are written even when no range is selected; they then hold 1..total
                ' with RangeIsSelect False.
                .RangeIsSelect = bUseRange
                .RangeStart = iWordStart
                .RangeEnd = iWordEnd
                .RangeSize = iRangeSize
            End If

        End With

        Cursor.Current = System.Windows.Forms.Cursors.Default

        ' On failure the form stays open and shows the message so the user can correct the input.
        If bOK Then
            mbIsOK = True
            Me.Hide()
        Else
            If sMsg.Length > 0 Then MAIN1.oaMsgBox(Me, sMsg, "")
        End If

    End Sub
    '----------------------------------------------------------------------------------------
    Private Sub mySetRange(ByVal bNext As Boolean, ByVal lStart As Integer)
        '----------------------------------------------------------------------------------------
        On Error Resume Next
        ' Moves the start/end boxes to the next (bNext True) or previous block of contacts, with
        ' blocks aligned to multiples of the range size. Example with 250 contacts and size 100:
        ' next from 150 gives ((149)\100)*100+100+1 = 201, with the end clipped to 250; previous
        ' from 201 gives 101, and previous from 150 gives 1.
        Dim lEnd As Integer
        Dim lRangeSize As Integer
        Dim lTotal As Integer

        lRangeSize = CInt(Val(Me.txtRangeSize.Text))
        lTotal = mMergeOptions.TotalContactCount
        lEnd = lTotal
        If lRangeSize > 0 And lStart > 0 And lTotal > 0 Then
            ' A block as large as the whole list leaves a single block, 1..total.
            If lRangeSize >= lTotal Then
                lStart = 1
                lEnd = lTotal
            Else
                If bNext Then
                    If lStart = 1 Then
                        lStart = lRangeSize + 1
                    ElseIf lRangeSize = 1 Then
                        lStart += 1
                    Else
                        lStart = ((lStart - 1) \ lRangeSize) * lRangeSize + lRangeSize + 1
                    End If
                Else
                    If lStart <= lRangeSize + 1 Then
                        lStart = 1
                    ElseIf lRangeSize = 1 Then
                        lStart -= 1
                    Else
                        lStart = ((lStart - 1) \ lRangeSize) * lRangeSize - lRangeSize + 1
                    End If
                End If
                If lStart <= 0 Then lStart = 1
                ' A start past the end snaps to the last block's start, e.g. (249\100)*100+1 = 201
                ' for 250 contacts. The Last button relies on this by passing a very large start.
                If lStart > lTotal Then
                    lStart = ((lTotal - 1) \ lRangeSize) * lRangeSize + 1
                End If
                lEnd = lStart + lRangeSize - 1
                If lEnd > lTotal Then lEnd = lTotal
            End If
        Else
            ' Blank or non-positive inputs reset to the first block, 1..size, capped at the total.
            lStart = 1
            lEnd = lTotal
            If lRangeSize > 0 Then lEnd = lRangeSize
            If lEnd > lTotal Then lEnd = lTotal
        End If
        ' Keeps the end from falling below the start, e.g. with 0 contacts the range becomes 1..1.
        If lEnd < lStart Then lEnd = lStart
        ' Setting these boxes fires their TextChanged handlers, which select the range option
        ' while the form is visible.
        Me.txtRangeStart.Text = lStart.ToString()
        Me.txtRangeEnd.Text = lEnd.ToString()

    End Sub

    '------------------------------------------------------------------
    Private Sub btnRangeFirst_Click(sender As System.Object, e As System.EventArgs) Handles btnRangeFirst.Click
        '------------------------------------------------------------------
        Call mySetRange(False, 1)
    End Sub
    '------------------------------------------------------------------
    Private Sub btnRangeLast_Click(sender As System.Object, e As System.EventArgs) Handles btnRangeLast.Click
        '------------------------------------------------------------------
        Call mySetRange(True, 10000000)
    End Sub
    '------------------------------------------------------------------
    Private Sub btnRangeNext_Click(sender As System.Object, e As System.EventArgs) Handles btnRangeNext.Click
        '------------------------------------------------------------------
        Call mySetRange(True, CInt(Val(Me.txtRangeStart.Text)))
    End Sub
    '------------------------------------------------------------------
    Private Sub btnRangePrev_Click(sender As System.Object, e As System.EventArgs) Handles btnRangePrev.Click
        '------------------------------------------------------------------
        Call mySetRange(False, CInt(Val(Me.txtRangeStart.Text)))
    End Sub
    '------------------------------------------------------------------
    Private Sub txtRangeEnd_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRangeEnd.TextChanged
        '------------------------------------------------------------------
        On Error Resume Next
        ' The visibility check stops SetupForm's own text assignments, made before the form is
        ' shown, from overriding the stored range choice. Once shown, editing or paging selects
        ' the range option.
        If Me.Visible Then
            Me.optRange0.Checked = False
            Me.optRange1.Checked = True
        End If
    End Sub
    '------------------------------------------------------------------
    Private Sub txtRangeStart_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRangeStart.TextChanged
        '------------------------------------------------------------------
        On Error Resume Next
        If Me.Visible Then
            Me.optRange0.Checked = False
            Me.optRange1.Checked = True
        End If
    End Sub
    '------------------------------------------------------------------
    Private Sub txtEmailSubject_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtEmailSubject.TextChanged
        '------------------------------------------------------------------
        On Error Resume Next
        ' Typing a subject while the form is shown selects email output; SetupForm's preset
        ' subject does not.
        If Me.Visible Then
            Me.optSendOutputTo3.Checked = True
        End If
    End Sub
    '------------------------------------------------------------------
    Private Sub cboPrinter_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboPrinter.SelectedIndexChanged
        '------------------------------------------------------------------
        On Error Resume Next
        ' Picking a printer while the form is shown selects the other-printer option; the
        ' selection SetupForm makes before showing the form is ignored.
        If Me.Visible Then
            Me.optSendOutputTo2.Checked = True
        End If
    End Sub
End Class
End Namespace
