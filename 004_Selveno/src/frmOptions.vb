''' <summary>
''' Options dialog that edits three on/off settings in a settings object shared with its owner.
''' SetupForm copies the values into check boxes, and Save writes them back into that same object.
''' Each button hides the form before raising its event, so the owner acts with the dialog off
''' screen. Closing is turned into hiding, so one instance can be shown again and again.
''' </summary>
Friend Class frmOptions

    Public Event ClickedSave()
    Public Event ClickedHelp()
    Public Event ClickedExit()

    ''' <summary>
    ''' Holds the object passed to SetupForm, so saving changes the caller's settings in place.
    ''' </summary>
    Private mSettings As AccIXRERIASettings


    Public Sub SetupForm(uSettings As AccIXRERIASettings)
        On Error Resume Next

        mSettings = uSettings

        ' Cancel only hides, so unsaved check box edits stay until SetupForm reloads them from the
        ' settings.
        With mSettings
            Me.chkPinToEdge.Checked = .PinToEdge
            Me.chkAutoHide.Checked = .AutoHide
            Me.chkWindowsStartup.Checked = .WindowsStartUp
        End With

    End Sub

    Private Sub CanBut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles CanBut.Click
        On Error Resume Next
        Me.Hide()
    End Sub


    Private Sub myForm_Load(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MyBase.Load
        On Error Resume Next

        Me.Icon = My.Resources.ico101

        Me.Text = Application.ProductName & " (" & My.Application.Info.Version.ToString & ")"
        Me.lblCopyright.Text = myCopyright()
    End Sub


    Private Sub myForm_FormClosing(ByVal eventSender As Object, ByVal eventArgs As FormClosingEventArgs) Handles MyBase.FormClosing
        On Error Resume Next

        ' Only a user close is cancelled; closes from code or shutdown go ahead.
        If eventArgs.CloseReason = CloseReason.UserClosing Then
            eventArgs.Cancel = True
            Me.Hide()
        End If

    End Sub

    Private Sub HelpBut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles HelpBut.Click
        On Error Resume Next
        Me.Hide()
        RaiseEvent ClickedHelp()
    End Sub

    Private Sub SaveBut_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles SaveBut.Click
        On Error Resume Next

        ' Writes straight into the shared object; the owner learns of it only through ClickedSave.
        With mSettings
            .PinToEdge = Me.chkPinToEdge.Checked
            .AutoHide = Me.chkAutoHide.Checked
            .WindowsStartUp = Me.chkWindowsStartup.Checked
        End With


        Me.Hide()
        RaiseEvent ClickedSave()

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        On Error Resume Next

        Me.Hide()
        RaiseEvent ClickedExit()
    End Sub

    Private Function myCopyright() As String
        On Error Resume Next
        Dim endYear As String = "2014"
        ' The range ends at the later of the fixed year and the current year.
        If Now.Year > 2014 Then
            endYear = Now.Year.ToString
        End If
        Return "Copyright © 1991-" & endYear _
            & ". All rights reserved." & System.Environment.NewLine _
            & "Office Accelerator® is a registered trademark of" _
            & System.Environment.NewLine & "Contoso Software Ltd., Sample City"
    End Function

End Class
