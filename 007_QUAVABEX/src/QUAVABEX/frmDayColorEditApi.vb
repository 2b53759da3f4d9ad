' Dialog that edits the name, background color and inactive flag of one day color item, and
' reports through bSaved whether anything was written back. SetupForm loads the item into the
' controls and picks a New or Edit caption from the item's ID. For existing items it also
' snapshots the original values. Save compares against that snapshot and writes to the item only
' when something differs. Save and Cancel hide rather than close the form, so the caller reads
' bSaved afterwards.
Imports System.ComponentModel
Namespace QUAVABEX
Friend Class frmDayColorEditApi
    Inherits System.Windows.Forms.Form

    Public bSaved As Boolean

    Private mDayColorKey As DorvaZa.CalDayColor.DayColorItem
    ''' <summary>
    ''' Original values captured in SetupForm for an existing item; for a new item they keep their
    ''' defaults.
    ''' </summary>
    Private mlOldColor As Integer
    Private msOldName As String
    Private mbOldIsInactive As Boolean

    ''' <summary>
    ''' Returns 0 when setup succeeds, since the Integer return value is never assigned on that
    ''' path, and -43 when any step raises an error.
    ''' </summary>
    Public Function SetupForm(uDayColorKey As DorvaZa.CalDayColor.DayColorItem, ByVal sUserName As String) As Integer
        On Error GoTo SetupPaymentTypeFormError

        Dim sCaption As String = ""
        bSaved = False

        Me.Icon = My.Resources.ico101

        ' set up the form.
        mDayColorKey = uDayColorKey
        With uDayColorKey
            picColor.BackColor = System.Drawing.ColorTranslator.FromOle(.ColorBack)
            txtColorName.Text = .ColorName
            chkInactive.Checked = .IsInactive
            sUserName = Trim(sUserName)
            If sUserName.Length > 0 Then
                sCaption = " for " & sUserName
            End If

            ' An all-zero ID, or one that AccGuidHelper rejects in "B" format, is treated as a new
            ' color, so no snapshot is taken.
            If .ColorID = "{00000000-0000-0000-0000-000000000000}" Or Not AccGuidHelper.IsValidGuid(.ColorID, "B") Then
                sCaption = "New Day Color" & sCaption
            Else
                sCaption = "Edit Day Color" & sCaption
                mlOldColor = .ColorBack
                msOldName = .ColorName
                mbOldIsInactive = .IsInactive
            End If
            lblHeading.Text = sCaption
            Me.Text = sCaption
        End With

SetupPaymentTypeFormEnd:

        On Error Resume Next
        Return SetupForm

SetupPaymentTypeFormError:
        SetupForm = -43
        Resume SetupPaymentTypeFormEnd

    End Function

    Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
        On Error Resume Next

        ' set this flag so the caller knows whether or not to save the key.
        bSaved = False

        ' close the form.
        Hide()

    End Sub

    Private Sub cmdColor_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdColor.Click
        SelectColor()
    End Sub

    Private Sub SelectColor()
        On Error GoTo ErrorHandler

        Dim sMsg As String = ""

        ' open the color chooser
        Using dialog As New ColorDialog()
            With dialog
                .AllowFullOpen = True
                .AnyColor = True
                .Color = picColor.BackColor
                .SolidColorOnly = True
                .FullOpen = True
                If .ShowDialog(Me) = DialogResult.OK Then
                    picColor.BackColor = .Color
                End If
            End With
        End Using

StatusMsgEnd:
        On Error Resume Next

        ' display any status msg.
        If sMsg.Length > 0 Then
            oaMsgBox(Me, sMsg)
        End If
        txtColorName.Focus()

        Exit Sub

' An error only records a message; execution resumes at StatusMsgEnd, which shows it and returns
' focus to the name box.
ErrorHandler:
        sMsg = "Unable to display Color Selection dialog: " & Err.Description
        Resume StatusMsgEnd


    End Sub

    Private Sub cmdSave_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdSave.Click

        On Error Resume Next

        Dim sTempName As String = txtColorName.Text.Trim()

        If Not String.IsNullOrEmpty(sTempName) Then
            ' Colors are kept as OLE integers; for example pure red becomes 255, and FromOle in
            ' SetupForm turns it back into a Color.
            Dim llBackColor As Integer = System.Drawing.ColorTranslator.ToOle(picColor.BackColor)
            Dim lbInactive As Boolean = chkInactive.Checked

            ' An edit that changes nothing closes with bSaved False so the caller can skip saving.
            If msOldName = sTempName AndAlso mlOldColor = llBackColor AndAlso mbOldIsInactive = lbInactive Then
                bSaved = False
                Me.Hide()
                Exit Sub
            End If

            mDayColorKey.ColorName = sTempName
            mDayColorKey.ColorBack = llBackColor
            mDayColorKey.IsInactive = lbInactive
            bSaved = True
            Me.Hide()
        Else
            oaMsgBox(Me, "You must enter a description.")
            txtColorName.Focus()
        End If

    End Sub

    Private Sub picColor_Click(eventSender As Object, eventArgs As EventArgs) Handles picColor.Click
        SelectColor()
    End Sub

End Class
End Namespace
