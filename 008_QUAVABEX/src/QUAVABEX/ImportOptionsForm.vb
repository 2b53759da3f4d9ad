' Drives one step of an import wizard in which the user picks duplicate-check and merge options.
' The caller first calls SetupForm to show only the controls that fit the data being imported. The
' Back, Next and Cancel buttons each record which was pressed and hide the form. The caller then
' reads Canceled or BackPressed, and after Next it calls GetOptions to turn the checkbox states
' into an ImportWizardOptions object.
Namespace QUAVABEX
Public Class ImportOptionsForm

    Dim mbImportHasEmails As Boolean
    Dim mbOKPressed As Boolean
    Dim mbBackPressed As Boolean
    Dim msHeadingText As String
    Public Property ErrorDescription As String

    ''' <summary>
    ''' True when neither Next nor Back was pressed, which includes closing the form without using a
    ''' button, because SetupForm clears both flags.
    ''' </summary>
    ReadOnly Property Canceled() As Boolean
        Get
            Return Not (mbOKPressed Or mbBackPressed)
        End Get

    End Property
    ReadOnly Property BackPressed() As Boolean
        Get
            Return mbBackPressed
        End Get
    End Property

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        mbBackPressed = False
        mbOKPressed = False
        Me.Hide()
    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        mbBackPressed = False
        mbOKPressed = True
        Me.Hide()

    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        mbBackPressed = True
        mbOKPressed = False
        Me.Hide()

    End Sub


    ''' <summary>
    ''' Returns 0 on success, or -44 with ErrorDescription set to the exception text. It must run
    ''' before each showing so that button flags from an earlier round don't carry over.
    ''' </summary>
    Public Function SetupForm(bImportHasEmails As Boolean, bImportHasAddresses As Boolean, bImportHasPhones As Boolean, bImportHasCats As Boolean) As Integer
        Try

            ErrorDescription = ""
            mbOKPressed = False
            mbBackPressed = False

            mbImportHasEmails = bImportHasEmails
            Me.Icon = My.Resources.ico101
            ' Saves the designer's heading text on the first call, so an email import can restore
            ' it after a non-email import has overwritten the label.
            If msHeadingText Is Nothing Then
                msHeadingText = lblHeading.Text
            End If
            If bImportHasEmails Then
                GroupBoxDups.Visible = True
                lblHeading.Text = msHeadingText
                chkMergeAddress.Visible = bImportHasAddresses
                chkMergeCategory.Visible = bImportHasCats
                chkMergePhone.Visible = bImportHasPhones

                ' The master merge checkbox is shown only if at least one merge target exists.
                If bImportHasAddresses Or bImportHasCats Or bImportHasPhones Then
                    lblMerge.Visible = True
                    chkMerge.Visible = True
                Else
                    lblMerge.Visible = False
                    chkMerge.Visible = False

                End If

            Else
                GroupBoxDups.Visible = False
                lblHeading.Text = "IMPORTANT: With every import, an 'Import' folder is created. This import folder will contain all imported contacts. There are no other options available for this import."

            End If

            Return 0

        Catch ex As Exception
            ErrorDescription = ex.ToString
            Return -44

        End Try

    End Function

    ''' <summary>
    ''' Duplicate checking stays None unless the import has emails and email matching is ticked.
    ''' Ticking name as well selects email plus first/last name. Merge flags are copied only when
    ''' the master merge box is ticked.
    ''' </summary>
    Public Function GetOptions() As ImportWizardOptions
        Dim options As ImportWizardOptions = New ImportWizardOptions
        options.SetDupCheck_None()
        If mbImportHasEmails AndAlso chkDupEmail.Checked Then
            If chkDupName.Checked Then
                options.SetDupCheck_EmailFirstLast()
            Else
                options.SetDupCheck_EmailOnly()
            End If
            If chkMerge.Checked Then
                options.DupMergeAddress = chkMergeAddress.Checked
                options.DupMergePhone = chkMergePhone.Checked
                options.DupMergeCategory = chkMergeCategory.Checked

            End If
        End If
        Return options

    End Function

    ''' <summary>
    ''' Unticking email matching also clears name and merge choices, so no stale option reaches
    ''' GetOptions. The merge sub-options stay disabled until chkMerge is ticked again.
    ''' </summary>
    Private Sub chkDupEmail_CheckedChanged(sender As Object, e As EventArgs) Handles chkDupEmail.CheckedChanged
        Dim bEnable As Boolean = chkDupEmail.Checked
        chkDupName.Enabled = bEnable
        chkDupName.Checked = False
        chkMerge.Enabled = bEnable
        chkMerge.Checked = False

        chkMergeAddress.Enabled = False
        chkMergeCategory.Enabled = False
        chkMergePhone.Enabled = False

        chkMergeAddress.Checked = False
        chkMergeCategory.Checked = False
        chkMergePhone.Checked = False

    End Sub

    ''' <summary>
    ''' Each toggle resets the sub-options, so the user must choose them again.
    ''' </summary>
    Private Sub chkMerge_CheckedChanged(sender As Object, e As EventArgs) Handles chkMerge.CheckedChanged
        Dim bEnable As Boolean = chkMerge.Checked
        chkMergeAddress.Enabled = bEnable
        chkMergeCategory.Enabled = bEnable
        chkMergePhone.Enabled = bEnable

        chkMergeAddress.Checked = False
        chkMergeCategory.Checked = False
        chkMergePhone.Checked = False

    End Sub
End Class
End Namespace
