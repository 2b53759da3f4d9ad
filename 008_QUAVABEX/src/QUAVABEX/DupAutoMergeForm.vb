' Collects which fields a duplicate auto-merge should match on and writes the choice into a
' DupAutoMerge model. The caller passes the model to SetupForm before showing the form, then reads
' the Result_ fields once the form hides. Each button fills the model and calls Hide instead of
' Close, so the model is still readable after the dialog ends. Welnoza users also get a name-only
' choice and a search by creation date.
Imports QUAVABEX.FormModels

Namespace QUAVABEX
Public Class DupAutoMergeForm
    Public ErrorDescription As String


    Private mModel As FormModels.DupAutoMerge

    ''' <summary>
    ''' Returns -102 with the reason in ErrorDescription when the model is missing or setup throws;
    ''' otherwise the function returns the Integer default, 0.
    ''' </summary>
    Public Function SetupForm(model As FormModels.DupAutoMerge) As Integer
        Try
            ErrorDescription = ""
            If model Is Nothing Then
                ErrorDescription = "Model is not set"
                Return -102
            End If
            Me.Icon = My.Resources.ico101
            mModel = model

            'default
            mModel.Result_SameAddress = False
            mModel.Result_SameEmail = False
            mModel.Result_SamePhone = False
            mModel.Result_UseCreateDate = False

            ' These controls stay hidden for other users, and the click handlers check the user
            ' type again before acting on them.
            If gCurrentUser.IsUserType_QUAVABEXWelnoza = True Then
                Me.txtCreateDate.Visible = True
                Me.btnSearchSince.Visible = True
                Me.radUseNameOnly.Visible = True
            End If
        Catch ex As Exception
            ErrorDescription = ex.ToString
            Return -102
        End Try
    End Function
    ''' <summary>
    ''' Because of On Error Resume Next, if SetupForm never stored a model, the assignments fail
    ''' silently and the form still hides.
    ''' </summary>
    Private Sub cmdOK_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdOK.Click
        On Error Resume Next

        ' Name-only counts only for the welnoza user type, and it clears every other choice.
        If Me.radUseNameOnly.Checked = True AndAlso gCurrentUser.IsUserType_QUAVABEXWelnoza = True Then
            mModel.Result_SameAddress = False
            mModel.Result_SameEmail = False
            mModel.Result_SamePhone = False
            mModel.Result_UseNameOnly = True
            mModel.Result_UseCreateDate = False
            Me.Hide()
            Exit Sub
        End If
        If Me.radPhone.Checked = False AndAlso Me.radEmail.Checked = False AndAlso radAddress.Checked = False Then
            oaMsgBox(Me, "You must select at least one of the checkboxes: Email, Phone, Address", "")
            Exit Sub
        End If
        ' Any combination of the three fields may be set, and the check above ensures at least one
        ' is.
        mModel.Result_SameAddress = Me.radAddress.Checked
        mModel.Result_SameEmail = Me.radEmail.Checked
        mModel.Result_SamePhone = Me.radPhone.Checked
        mModel.Result_UseNameOnly = False
        mModel.Result_UseCreateDate = False
        Me.Hide()
    End Sub

    Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        ' Clears the match flags so the caller sees no field chosen.
        mModel.Result_SameAddress = False
        mModel.Result_SameEmail = False
        mModel.Result_SamePhone = False
        mModel.Result_UseCreateDate = False
        Me.Hide()
    End Sub

    Private Sub btnSearchSince_Click(sender As Object, e As EventArgs) Handles btnSearchSince.Click
        On Error Resume Next
        If gCurrentUser.IsUserType_QUAVABEXWelnoza = False Then Exit Sub
        If Me.radPhone.Checked = False AndAlso Me.radEmail.Checked = False AndAlso radAddress.Checked = False Then
            oaMsgBox(Me, "You must select at least one of the checkboxes: Email, Phone, Address", "")
            Exit Sub
        End If
        Dim d As DateTime
        ' TryParse reads the text under the current culture, so an empty or unreadable box stops
        ' here and leaves the model unchanged.
        If DateTime.TryParse(txtCreateDate.Text, d) = False Then
            oaMsgBox(Me, "Please enter a date", "")
            Exit Sub
        End If
        ' Only the year is compared, so 31 Dec 2010 is rejected while 1 Jan 2011 passes.
        If d.Year < 2011 Then
            oaMsgBox(Me, "The year for the date must be at least 2011", "")
            Exit Sub
        End If
        mModel.Result_SameAddress = Me.radAddress.Checked
        mModel.Result_SameEmail = Me.radEmail.Checked
        mModel.Result_SamePhone = Me.radPhone.Checked
        mModel.Result_UseNameOnly = False
        ' Unlike OK, this path sets the create-date flag and stores the parsed date for the
        ' caller.
        mModel.Result_UseCreateDate = True
        mModel.Result_SinceCreateDate = d
        Me.Hide()
    End Sub
End Class
End Namespace
