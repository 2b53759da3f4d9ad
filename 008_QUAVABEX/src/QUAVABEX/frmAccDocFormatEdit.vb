Imports System.Windows.Forms

Namespace QUAVABEX
''' <summary>
''' Modal dialog that hides rather than closes on OK and Cancel, so the caller can still read IsOK,
''' NewDocDescription and IsEditDocFormat afterwards.
''' </summary>
Public Class frmAccDocFormatEdit

    '---------------------------------------------------------------------
    'Purpose: Class module for the Edit Account Document Format screen.
    '
    'Date        Reason
    '05/31/2013  Added this header section.
    '---------------------------------------------------------------------
    Private mbIsOK As Boolean
    ''' <summary>
    ''' Holds the original description until OK, so cmdOK_Click can tell whether the user changed
    ''' it.
    ''' </summary>
    Private msNewDocDescription As String
    ''' <summary>
    ''' Set from optEdit0, the "let me edit the document" option. optEdit1 saves the description
    ''' only.
    ''' </summary>
    Private mbIsEditDocFormat As Boolean        'True to let the user edit the format
    Private msErrorDescription As String

    Public ReadOnly Property ErrorDescription() As String
        Get
            '--------------------------------------------------------------
            'Purpose: Return the description of the most recent error.
            'Accepts:
            '   None.
            'Returns:
            '   A string containing the description.
            '
            'Date        Reason
            '05/31/2013  Added this header section.
            '--------------------------------------------------------------

            ErrorDescription = msErrorDescription
        End Get
    End Property

    Public ReadOnly Property IsOK() As Boolean
        Get
            '--------------------------------------------------------------
            'Purpose: This property returns a boolean value indicating
            '    whether the user selected OK.
            'Accepts:
            '    None.
            'Returns:
            '    True if OK, false otherwise.
            '
            'Date        Reason
            '05/31/2013  Added this header section.
            '--------------------------------------------------------------

            IsOK = mbIsOK
        End Get
    End Property

    Public ReadOnly Property NewDocDescription() As String
        Get
            '--------------------------------------------------------------
            'Purpose: This property allows a calling form to get the new
            '    description.
            'Accepts:
            '    None.
            'Returns:
            '    A string containing the description.
            '
            'Date        Reason
            '05/31/2013  Added this header section.
            '--------------------------------------------------------------

            NewDocDescription = msNewDocDescription
        End Get
    End Property

    Public ReadOnly Property IsEditDocFormat() As Boolean
        Get
            '--------------------------------------------------------------
            'Purpose: This property allows a calling form to see if the
            'user wants to edit the document format once its description
            'has been saved.
            'Accepts:
            '    None.
            'Returns:
            '    True to edit the format, false otherwise.
            '
            'Date        Reason
            '05/31/2013  Added this header section.
            '--------------------------------------------------------------

            IsEditDocFormat = mbIsEditDocFormat
        End Get
    End Property

    ''' <summary>
    ''' Call before each showing. It resets IsOK and IsEditDocFormat so a reused instance does not
    ''' report the previous result.
    ''' </summary>
    Public Function SetupForm(ByVal sDocDescription As String) As Integer
        '------------------------------------------------------------------
        'Purpose: Set up the form.
        '
        'Accepts:
        '   sDocDescription - the existing description.
        'Returns:
        '   0 if form initialized successfully, else an error number.
        '
        'Date        Reason
        '05/31/2013  Added this header section.
        '------------------------------------------------------------------
        On Error GoTo PROC_ERR

        Dim lErrorNumber, lRetVal As Integer
        Dim sErrorDescription As String = ""

        msErrorDescription = ""

        mbIsOK = False
        ' Keep the original text here. cmdOK_Click compares the trimmed box text against it to
        ' detect a change.
        msNewDocDescription = sDocDescription
        mbIsEditDocFormat = False

        Me.Icon = My.Resources.ico101

        Me.txtDesc.Text = msNewDocDescription

PROC_EXIT:
        On Error Resume Next
        If lErrorNumber <> 0 Then _
             msErrorDescription = "Unable to setup for Edit Document Format. " & msErrorDescription

        SetupForm = lErrorNumber
        Exit Function

PROC_ERR:
        lErrorNumber = Err.Number
        sErrorDescription = Err.Description
        ' The error number is shown in hex, for example error 53 appears as "(35)".
        msErrorDescription = sErrorDescription & " (" & Hex(lErrorNumber) & ")"
        Resume PROC_EXIT
    End Function

    ''' <summary>
    ''' Only hides the form. The Esc key also lands here through CancelButton, so IsOK is False on
    ''' every cancel path.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        '----------------------------------------------------------------
        'Purpose: Hide the form if the user clicks Cancel.
        '
        'Accepts:
        '    Standard event arguments.
        'Returns:
        '    None.
        '
        'Date        Reason
        '05/31/2013  Added this header section.
        '----------------------------------------------------------------
        On Error Resume Next

        mbIsOK = False
        Me.Hide()
    End Sub

    ''' <summary>
    ''' IsOK ends True when the edit option is chosen, even with an unchanged description, or when
    ''' the description changed. With "only save" and no change, the form still hides but IsOK stays
    ''' False, so the caller treats it as a cancel.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        '-----------------------------------------------------------------
        'Purpose: Check for valid info, and if valid hide the form and
        '   save the info back to the property variables.  If invalid,
        '   we'll display info to help the user correct the situation.
        'Accepts:
        '    Standard event arguments.
        'Returns:
        '    None.
        '
        'Date        Reason
        '05/31/2013  Added this header section.
        '-----------------------------------------------------------------
        On Error Resume Next

        Dim sNewDesc As String = ""

        'Make sure we have data
        sNewDesc = Me.txtDesc.Text.Trim
        ' Whitespace-only input counts as empty. The message is shown and the form stays open.
        If sNewDesc.Length = 0 Then
            Call oaMsgBox(Me, "You must enter a value for the Document Description.", "")
            Exit Sub
        End If

        'It's valid.  Save the property information.
        mbIsEditDocFormat = Me.optEdit0.Checked

        'If we want to edit the format, we're OK.  We'll check if the description
        'has changed below.
        mbIsOK = mbIsEditDocFormat

        ' For example, original "Letter", user enters " Letter " with the save-only option. The
        ' trimmed text equals the original, so IsOK stays False.
        If mbIsOK = False Then
            If msNewDocDescription <> sNewDesc Then
                'The description has changed; that's a valid change from New.
                msNewDocDescription = sNewDesc
                mbIsOK = True
            End If
        Else
            'We've already assumed a change
            msNewDocDescription = sNewDesc
        End If

        ' Reached on every non-empty entry, including the no-change case above.
        Me.Hide()

    End Sub

End Class
End Namespace
