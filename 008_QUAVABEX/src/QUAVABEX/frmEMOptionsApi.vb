' Shows and edits two groups of email options fetched from the API: email marketing settings and
' single email settings. The caller runs SetupForm first, and only shows the form if it returns
' zero; otherwise it reads ErrorDescription. SetupForm loads both groups, keeps a copy of each as
' a baseline, and fills the controls. Save writes the control values back into the settings and
' posts each group only if it differs from its baseline. IsSaved tells the caller whether at least
' one group reached the server.
Imports System.ComponentModel
Imports DorvaZa.Options

Namespace QUAVABEX
Public Class frmEMOptionsApi
    ''' <summary>
    ''' Holds the text of the last SetupForm failure; it is reset to empty at the start of each
    ''' SetupForm call.
    ''' </summary>
    Private msErrorDescription As String
    Public ReadOnly Property ErrorDescription() As String
        Get
            ErrorDescription = msErrorDescription
        End Get
    End Property
    ''' <summary>
    ''' Working settings bound to the controls; btnSave writes control values into these before they
    ''' are compared and sent.
    ''' </summary>
    Private mEmailMarketingSettings As EmailMarketingSettingsEx
    ''' <summary>
    ''' Baseline built from the loaded settings in SetupForm; btnSave compares against it so an
    ''' unchanged group makes no API call.
    ''' </summary>
    Private mEmailMarketingSettingsOld As EmailMarketingSettingsEx
    Private mSingleEmailSettings As SingleEmailSettingsEx
    Private mSingleEmailSettingsOld As SingleEmailSettingsEx

    ''' <summary>
    ''' True once any save request succeeds, so a failure on the second group still leaves it True
    ''' if the first group was saved.
    ''' </summary>
    Private mbIsSaved As Boolean
    Public ReadOnly Property IsSaved() As Boolean
        Get
            Return mbIsSaved
        End Get
    End Property

    ''' <summary>
    ''' Returns 0 on success, -101 when either settings group comes back as Nothing, and -211 on an
    ''' exception. The single email settings are only fetched after the marketing settings loaded.
    ''' </summary>
    Public Function SetupForm() As Int32
        Dim nRetVal As Int32
        Dim sError As String = ""

        Try
            msErrorDescription = ""
            mbIsSaved = False

            Me.Icon = My.Resources.ico101

            ' Load Settings values
            mEmailMarketingSettings = ApiOptions.GetEmailMarketingSettings(sError)
            If mEmailMarketingSettings Is Nothing Then
                nRetVal = -101
            Else
                ' The copy is taken before any control is filled, so it reflects the server values
                ' exactly.
                mEmailMarketingSettingsOld = New EmailMarketingSettingsEx(mEmailMarketingSettings)
            End If

            If nRetVal = 0 Then
                mSingleEmailSettings = ApiOptions.GetSingleEmailSettings(sError)
                If mSingleEmailSettings Is Nothing Then
                    nRetVal = -101
                Else
                    mSingleEmailSettingsOld = New SingleEmailSettingsEx(mSingleEmailSettings)
                End If
            End If

            If nRetVal = 0 Then
                ' Recipient Name
                With cboNameFormat
                    .Items.Clear()
                    ' ItemData is the stored ContactNameFormat code, 0 to 9, and is what gets
                    ' saved back, not the list position.
                    .Items.Add(New AccListBoxItem("First Last or Company", 0))
                    .Items.Add(New AccListBoxItem("First Last", 1))
                    .Items.Add(New AccListBoxItem("First Name", 2))
                    .Items.Add(New AccListBoxItem("Title (e.g. Mr.) First Last", 3))
                    .Items.Add(New AccListBoxItem("Title (e.g. Mr.) Last", 4))
                    .Items.Add(New AccListBoxItem("Company", 5))
                    .Items.Add(New AccListBoxItem("First Name or Company", 6))
                    .Items.Add(New AccListBoxItem("Company or First Last", 7))
                    .Items.Add(New AccListBoxItem("Company or First Name", 8))
                    .Items.Add(New AccListBoxItem("display only the email address", 9))

                    ' Selects the item whose code matches the stored format, for example code 5
                    ' selects "Company". An unknown code leaves the selection on index 0.
                    Dim nAppUserNameIx As Int32 = mEmailMarketingSettings.ContactNameFormat
                    Dim nSelectIx As Int32 = 0
                    For ix As Int32 = 0 To .Items.Count - 1
                        If nAppUserNameIx = CType(.Items(ix), AccListBoxItem).ItemData Then
                            nSelectIx = ix
                            Exit For
                        End If
                    Next

                    .SelectedIndex = nSelectIx
                End With

                'Auto-Inactive
                With mEmailMarketingSettings
                    chkIsAutoInactiveCampaign.Checked = .IsAutoInactiveCampaign
                    ' Minimum and Maximum are set before Value, because NumericUpDown rejects a
                    ' Value outside its current range. A stored value outside the range still
                    ' throws, which ends in the -211 path.
                    numAutoInactiveCampaign.Minimum = .AutoInactiveCampaignInDaysMinimum
                    numAutoInactiveCampaign.Maximum = .AutoInactiveCampaignInDaysMaximum
                    numAutoInactiveCampaign.Value = .AutoInactiveCampaignInDays

                    'View Rights
                    chkViewDoc.Checked = .AllUsersViewDoc
                    chkViewCampaign.Checked = .AllUsersViewCampaign
                    chkViewCampaignGroup.Checked = .AllUsersViewCampaignGroup
                    chkViewEmail.Checked = .AllUsersViewVerifiedEmail
                    chkViewWebsite.Checked = .AllUsersViewWebsite
                End With

                ' Send Single Email
                With mSingleEmailSettings
                    chkConfirmSendSingleEmail.Checked = .ConfirmSendSingleEmail
                    chkPromptSingleEmailSent.Checked = .PromptSingleEmailSent
                    ' No range is set for this control here, so a stored value outside its
                    ' configured limits throws and ends in the -211 path.
                    numExpireSentEmailDays.Value = .ExpireSentEmailDays
                End With
            End If

        Catch ex As Exception
            nRetVal = -211
            ' Includes the full exception text, stack trace included.
            msErrorDescription = "Unable to setup form: " & ex.ToString
        End Try

        ' An API error text takes precedence over the exception text whenever a failure code is
        ' set.
        If nRetVal <> 0 AndAlso sError.Length > 0 Then
            msErrorDescription = sError
        End If

        Return nRetVal
    End Function

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click

        Try
            ' Cleared so the caller sees no save after a cancel.
            mbIsSaved = False
            Me.Close()

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the marketing group first and the single email group only if that step did not fail.
    ''' The form closes only when both steps end with nRetVal still 0; otherwise the error is shown
    ''' and the form stays open.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        Dim nRetVal As Int32

        Try
            Dim sError As String = ""
            mbIsSaved = False

            If nRetVal = 0 Then
                With mEmailMarketingSettings
                    ' Recipient Name
                    If cboNameFormat.SelectedItem IsNot Nothing Then
                        ' Left unchanged if nothing is selected, keeping the loaded format code.
                        .ContactNameFormat = CType(cboNameFormat.SelectedItem, AccListBoxItem).ItemData
                    End If

                    'Auto-mark Inactive
                    .IsAutoInactiveCampaign = chkIsAutoInactiveCampaign.Checked
                    ' NumericUpDown.Value is Decimal; CInt rounds it, though the control normally
                    ' holds whole numbers.
                    .AutoInactiveCampaignInDays = CInt(numAutoInactiveCampaign.Value)

                    ' View Rights
                    .AllUsersViewDoc = chkViewDoc.Checked
                    .AllUsersViewCampaign = chkViewCampaign.Checked
                    .AllUsersViewCampaignGroup = chkViewCampaignGroup.Checked
                    .AllUsersViewVerifiedEmail = chkViewEmail.Checked
                    .AllUsersViewWebsite = chkViewWebsite.Checked
                End With

                ' Skips the network call entirely when no marketing field changed.
                If Not mEmailMarketingSettings.IsEqual(mEmailMarketingSettingsOld) Then
                    Dim apiMessage As New EmailMarketingSaveRequest With {
                        .aid = ApiCredentials.gApiAid,
                        .sid = ApiCredentials.gApiSid,
                        .tzid = TimeZoneInfo.Local.Id,
                        .Settings = mEmailMarketingSettings
                    }

                    Dim apiTask As New OaApiClient.Options.EmailMarketingSave(ApiHttpClient.gApiHttpClient)
                    ' A nonzero DoAction result means the HTTP call failed, giving -1001. A reply
                    ' that arrives but reports PermissionDenied gives -1002.
                    If apiTask.DoAction(apiMessage) <> 0 Then
                        sError = "Unable to save the Email Marketing Settings." & Environment.NewLine & Environment.NewLine & apiTask.HttpError.Message
                        nRetVal = -1001
                    Else
                        If apiTask.ResultObject.PermissionDenied Then
                            sError = "Unable to save the Email Marketing Settings." & Environment.NewLine & Environment.NewLine & "Permission denied"
                            nRetVal = -1002
                        Else
                            ' Set as soon as this group is saved, even if the single email save
                            ' later fails.
                            mbIsSaved = True
                        End If
                    End If
                End If

            End If

            If nRetVal = 0 Then
                With mSingleEmailSettings
                    .ConfirmSendSingleEmail = chkConfirmSendSingleEmail.Checked
                    .PromptSingleEmailSent = chkPromptSingleEmailSent.Checked
                    .ExpireSentEmailDays = CInt(numExpireSentEmailDays.Value)

                    ' Same compare-then-send rule as the marketing group, with the same -1001 and
                    ' -1002 codes.
                    If Not mSingleEmailSettings.IsEqual(mSingleEmailSettingsOld) Then
                        Dim apiMessage As New SingleEmailSaveRequest With {
                            .aid = ApiCredentials.gApiAid,
                            .sid = ApiCredentials.gApiSid,
                            .tzid = TimeZoneInfo.Local.Id,
                            .Settings = mSingleEmailSettings
                        }

                        Dim apiTask As New OaApiClient.Options.SingleEmailSave(ApiHttpClient.gApiHttpClient)
                        If apiTask.DoAction(apiMessage) <> 0 Then
                            sError = "Unable to save the Single Email Settings." & Environment.NewLine & Environment.NewLine & apiTask.HttpError.Message
                            nRetVal = -1001
                        Else
                            If apiTask.ResultObject.PermissionDenied Then
                                sError = "Unable to save the Single Email Settings." & Environment.NewLine & Environment.NewLine & "Permission denied"
                                nRetVal = -1002
                            Else
                                mbIsSaved = True
                            End If
                        End If
                    End If
                End With

            End If

            If nRetVal = 0 Then
                Me.Close()
            Else
                ' sError holds whichever group's message was set last before the failure.
                MAIN1.oaMsgBox(Me, sError, "")
            End If

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the send-email options dialog under the same contract as this form: SetupForm must
    ''' return 0 before ShowDialog, otherwise its ErrorDescription is shown.
    ''' </summary>
    Private Sub bntSendEmailOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bntSendEmailOptions.Click

        Try
            Dim nRetVal As Int32
            Dim sError As String = ""

            ' Using disposes the dialog whether it was shown or setup failed.
            Using frm As New frmEMSendEmailOptionsApi()
                nRetVal = frm.SetupForm()
                If nRetVal = 0 Then
                    frm.ShowDialog(Me)
                Else
                    sError = frm.ErrorDescription
                End If
            End Using

            If nRetVal <> 0 Then
                MAIN1.oaMsgBox(Me, sError, "")
            End If

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try

    End Sub

    ''' <summary>
    ''' Resizes and shifts the window to fit the screen working area. Any error is swallowed, so the
    ''' form keeps its designer size.
    ''' </summary>
    Private Sub frm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        Try
            Dim sizeWork As Size = My.Computer.Screen.WorkingArea.Size
            ' Leaves size and position alone when the form is already larger than the working area
            ' in either direction.
            If sizeWork.Width < Me.Size.Width Then Exit Try
            If sizeWork.Height < Me.Size.Height Then Exit Try

            Dim sizeWnd As Size = My.Computer.Screen.WorkingArea.Size
            Dim locWnd As Point = Me.Location
            ' On a wide screen the width becomes 800 and X shifts to keep the centre. For example,
            ' a 600-wide form moves left by (800 - 600) / 2 = 100.
            If sizeWork.Width > 800 Then
                locWnd.X -= CInt((800 - Me.Size.Width) / 2)
                sizeWnd.Width = 800
            ElseIf sizeWork.Width < Me.MinimumSize.Width Then
                locWnd.X = 0
                sizeWnd.Width = Me.MinimumSize.Width
            Else
                locWnd.X = 0
                sizeWnd.Width = sizeWork.Width
            End If
            ' Uses the same rule for height: 800 with a recentred Y on tall screens, otherwise Y
            ' is 0 and the height fits the working area or the minimum height.
            If sizeWork.Height > 800 Then
                locWnd.Y -= CInt((800 - Me.Size.Height) / 2)
                sizeWnd.Height = 800
            ElseIf sizeWork.Height < Me.MinimumSize.Height Then
                locWnd.Y = 0
                sizeWnd.Height = Me.MinimumSize.Height
            Else
                locWnd.Y = 0
                sizeWnd.Height = sizeWork.Height
            End If

            ' Size is set before Location so the shifted position matches the new size.
            Me.Size = sizeWnd
            Me.Location = locWnd

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Opens a fixed web address with the shell's default handler; any launch failure is shown in a
    ''' message box.
    ''' </summary>
    Private Sub btnLeadAlertSettings_Click(sender As Object, e As EventArgs) Handles btnLeadAlertSettings.Click
        Try
            ' Open a URL of a site that allows Lead Alert management
            Process.Start("https://app.leadalerts.example/LeadAlert/Settings/")

        Catch ex As Exception
            oaMsgBox(Me, ex.ToString, "")
        End Try

    End Sub

End Class
End Namespace
