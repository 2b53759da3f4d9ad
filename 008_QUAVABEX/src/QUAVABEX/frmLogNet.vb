' A dialog that handles four jobs: adding or deleting an activity log item, and adding or deleting
' a contact notation. The caller picks a job with one of the Setup functions, which set two flags
' and then run the shared setup that fills in the caption, instructions and text box behavior. For
' a delete, ItemText must be set before the Setup call, because the setup copies it into the box.
' Once the form hides, IsOK shows whether the user confirmed, and for a new item ItemText holds
' the trimmed entry.
Namespace QUAVABEX
Public Class frmLogNet
    Private msErrorDescription As String
    Private mbIsOK As Boolean
    Private msItemText As String
    Private mbSetupNew As Boolean
    Private mbSetupLog As Boolean

    '-------------------------------------------- Public Subs and Properties
    Public ReadOnly Property ErrorDescription() As String
        Get
            ErrorDescription = msErrorDescription
        End Get
    End Property

    Public ReadOnly Property IsOK() As Boolean
        Get
            IsOK = mbIsOK
        End Get
    End Property

    Public Property ItemText() As String
        Get
            ItemText = msItemText
        End Get
        Set(ByVal Value As String)
            msItemText = Value
        End Set
    End Property

    ''' <summary>
    ''' The Setup functions never assign a return value, so callers always get 0 and only the side
    ''' effects matter.
    ''' </summary>
    Public Function SetupNewLog() As Integer
        On Error Resume Next

        mbSetupNew = True
        mbSetupLog = True
        mySetupForm()
    End Function

    Public Function SetupDeleteLog() As Integer
        On Error Resume Next

        mbSetupNew = False
        mbSetupLog = True
        mySetupForm()
    End Function

    Public Function SetupNewNotation() As Integer
        'We are delivering a new notation to SQL
        On Error Resume Next

        mbSetupNew = True
        mbSetupLog = False
        mySetupForm()
    End Function

    Public Function SetupDeleteNotation() As Integer
        'We are deleting an item
        On Error Resume Next

        mbSetupNew = False
        mbSetupLog = False
        mySetupForm()
    End Function

    '---------------------------------------------- Private Subs and Functions
    Private Sub mySetupForm()
        'Common setup for new notation and deletes
        On Error Resume Next
        Dim sFormCap As String = ""
        Dim sInstructions As String = ""

        ' Clear the results from any earlier use, so a reused form instance does not report a
        ' stale OK.
        msErrorDescription = ""
        mbIsOK = False

        'Set up the form - For use with error messages
        Me.Icon = My.Resources.ico101

        If mbSetupLog Then
            If mbSetupNew Then
                sFormCap = "New Activity Log"
                sInstructions = "Enter the Activity Log below." & Chr(13) & "This Log item will be attached to the current contact."
            Else
                sFormCap = "Delete Activity Log"
                sInstructions = "Are you sure you want to delete the item below?"
            End If
        Else
            If mbSetupNew Then
                sFormCap = "New Contact Notation"
                sInstructions = "Enter the public notation about the contact." & Chr(13) & "Generally, other users can't delete items you put here."
            Else
                sFormCap = "Delete Contact Notation"
                sInstructions = "Are you sure you want to delete the item below?"
            End If

        End If
        Me.Text = sFormCap
        lblInstr.Text = sInstructions

        ' New items are typed in with a 255-character cap. Deletes show the caller's text
        ' read-only, with no typing limit.
        txtItem.ReadOnly = Not mbSetupNew
        If mbSetupNew Then
            txtItem.MaxLength = 255
            txtItem.Text = ""
        Else
            txtItem.MaxLength = 0   'Zero is a special value that indicates no limit, unlimited
            txtItem.Text = msItemText
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        'Cancel - disregard whatever is in the text box
        On Error Resume Next
        mbIsOK = False
        Me.Hide()
    End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        On Error Resume Next

        ' For deletes, OK is only a confirmation, and ItemText keeps the value the caller
        ' supplied.
        If mbSetupNew Then
            'Validate the box and go
            msItemText = TrimCR(txtItem.Text)
            ' An entry of only spaces or blank lines trims to empty and is refused, and the form
            ' stays open.
            If msItemText.Length = 0 Then
                oaMsgBox(Me, "You have not entered anything to save.", "")
            Else
                mbIsOK = True
                Me.Hide()
            End If
        Else
            mbIsOK = True
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Trims surrounding whitespace, then keeps stripping a trailing newline and trimming the end
    ''' again until none is left. For example, "Note" &amp; vbCrLf &amp; "  " comes back as "Note".
    ''' </summary>
    Private Function TrimCR(ByVal sValue As String) As String
        'Pull off the unwanted blank lines from the end - we can reuse it..
        On Error Resume Next

        sValue = sValue.Trim

        If sValue.Length > 0 Then
            Do While sValue.EndsWith(Environment.NewLine)
                sValue = sValue.Substring(0, sValue.Length - Environment.NewLine.Length).TrimEnd
            Loop
        End If
        Return sValue
    End Function
End Class
End Namespace
