Imports System.Windows.Forms

Namespace QUAVABEX
''' <summary>
''' Modal dialog that hides on OK or Cancel. The caller reads IsOK, NewDocDescription and IsPublic
''' afterwards.
''' </summary>
Public Class frmAccDocFormatNew
    '-------------------------------------------------------------------
    'Purpose: Class module for the New Account Document Format screen.
    '
    'Date        Reason
    '05/29/2013  Added this header section.
    '-------------------------------------------------------------------
    Private mbIsOK As Boolean
    Private msNewDocDescription As String       'New doc description
    ''' <summary>
    ''' Only True when the Public option was both checked and enabled at OK time.
    ''' </summary>
    Private mbIsPublic As Boolean
    Private msErrorDescription As String
    Private mbCanCreatePublicDocs As Boolean    'True to allow Public docs
    ''' <summary>
    ''' Must not be Nothing, because mySetAccessControls reads its Length. An empty string disables
    ''' the Public option.
    ''' </summary>
    Private msPublicPath As String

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
            '05/29/2013  Added this header section.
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
            '05/29/2013  Added this header section.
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
            '05/29/2013  Added this header section.
            '--------------------------------------------------------------

            NewDocDescription = msNewDocDescription
        End Get
    End Property

    Public ReadOnly Property IsPublic() As Boolean
        Get
            '--------------------------------------------------------------
            'Purpose: This property allows a calling form to see if the
            '    new format should be Public.
            'Accepts:
            '    None.
            'Returns:
            '    True if this should be a Public format, false otherwise.
            '
            'Date        Reason
            '05/29/2013  Added this header section.
            '--------------------------------------------------------------

            IsPublic = mbIsPublic
        End Get
    End Property

    ''' <summary>
    ''' sDocDescription is the starting text, and OK rejects it unchanged. The caller's value acts
    ''' as a placeholder the user must replace.
    ''' </summary>
    Public Function SetupForm(ByVal sDocDescription As String, ByVal bCanCreatePublicDocs As Boolean, ByVal sPublicPath As String) As Integer
        '------------------------------------------------------------------
        'Purpose: Set up the form.
        '
        'Accepts:
        '   sDocDescription - the current description
        '   bCanCreatePublicDocs - true if we can create a public doc
        '   sPublicPath - path of the public doc folder
        'Returns:
        '   0 if form initialized successfully, else an error number.
        '
        'Date        Reason
        '05/29/2013  Added this header section.
        '------------------------------------------------------------------
        On Error GoTo PROC_ERR

        Dim lErrorNumber, lRetVal As Integer
        Dim sErrorDescription As String = ""

        msErrorDescription = ""

        mbIsOK = False
        msNewDocDescription = sDocDescription
        mbIsPublic = False

        ' These must be stored before mySetAccessControls runs, because it reads both fields.
        mbCanCreatePublicDocs = bCanCreatePublicDocs
        msPublicPath = sPublicPath

        Me.Icon = My.Resources.ico101

        Me.txtDesc.Text = msNewDocDescription

        'Set access control options
        Call mySetAccessControls()

PROC_EXIT:
        On Error Resume Next
        If lErrorNumber <> 0 Then _
             msErrorDescription = "Unable to setup for Edit Document Format. " & msErrorDescription

        SetupForm = lErrorNumber
        Exit Function

PROC_ERR:
        lErrorNumber = Err.Number
        sErrorDescription = Err.Description
        msErrorDescription = sErrorDescription & " (" & Hex(lErrorNumber) & ")"
        Resume PROC_EXIT
    End Function

    ''' <summary>
    ''' Replaces the label text set at design time. Public is enabled only when the user has
    ''' permission and a Public path is set. Otherwise it shows why it is disabled.
    ''' </summary>
    Private Sub mySetAccessControls()
        '------------------------------------------------------------------
        'Purpose: Setup the access control options.
        '
        'Accepts:
        '    None.
        'Returns:
        '    None.
        '
        'Date        Reason
        '05/29/2013  Added this header section.
        '07/11/2018  Added validation on the Public path
        '------------------------------------------------------------------
        On Error Resume Next

        ' bEnable starts False, so only the branch that sets it enables the Public option.
        Dim sMsg As String, bEnable As Boolean

        If mbCanCreatePublicDocs = False Then
            sMsg = "You don't have permission to create Public document formats."
        Else
            ' Permission is tested first, so its message takes precedence over a missing path.
            If Me.msPublicPath.Length = 0 Then
                sMsg = "The Public document path has not been setup on your computer. (See the File|Options menu on the main Phone Book screen.)"
            Else
                sMsg = "Select the users that can access this document."
                bEnable = True
            End If
        End If

        Me.optAccess1.Enabled = bEnable
        Me.lblAccess.Text = sMsg

        ' Personal is checked at design time and stays selectable, so a valid choice always
        ' remains when Public is disabled.
        If bEnable = False Then
            Me.optAccess0.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Only hides the form, so IsOK is False after Cancel or Esc.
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
        '05/29/2013  Added this header section.
        '----------------------------------------------------------------
        On Error Resume Next

        mbIsOK = False
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Both checks below keep the form open after their message. Only a new, non-empty description
    ''' sets IsOK.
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
        '05/30/2013  Added this header section.
        '-----------------------------------------------------------------
        On Error Resume Next

        Dim sNewDesc As String = ""

        'Make sure we have data
        sNewDesc = Me.txtDesc.Text.Trim
        If sNewDesc.Length = 0 Then
            Call oaMsgBox(Me, "You must enter a value for the Document Description.", "")
            Exit Sub
        End If

        'We have a value.  Make sure it's different than New.
        If sNewDesc = msNewDocDescription Then
            Call oaMsgBox(Me, "You must change the Document Description to a new value.", "")
            Exit Sub
        End If

        'It's valid.  Save the property information.
        mbIsPublic = False
        ' Checking Enabled too means Public is never returned when the option is disabled, even if
        ' it remains checked.
        If Me.optAccess1.Checked = True And Me.optAccess1.Enabled = True Then
            mbIsPublic = True
        End If

        ' The trimmed text is stored, not the raw box contents.
        msNewDocDescription = sNewDesc
        mbIsOK = True

        Me.Hide()
    End Sub

End Class
End Namespace
