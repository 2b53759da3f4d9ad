' Presents a dialog for picking or editing saved phrases, which are held as one newline-separated
' string in the user settings object. SetupForInsert must be called first: it stores the settings,
' shows the list view and fills it. Edit swaps the list for a text box holding the raw string, and
' Save writes it back. Insert returns the chosen list item through SelectedPhrase. Every button
' hides the form rather than closing it, so the caller reads SelectedPhrase afterwards.
Option Strict Off
Option Explicit On
Namespace QUAVABEX
Public Class frmPhraseNet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds an empty string when nothing was chosen; Cancel and Save both leave it that way.
    ''' </summary>
    Private _SelectedPhrase As String
    Private mUserSettings As AccPBUserSettingsNet

    Public Property SelectedPhrase() As String
        Get
            Return _SelectedPhrase
        End Get
        Set(ByVal value As String)
            _SelectedPhrase = value
        End Set
    End Property

    ''' <summary>
    ''' mUserSettings is assigned only here, so the other handlers depend on this call having run.
    ''' </summary>
    Public Sub SetupForInsert(ByVal uUserSettings As AccPBUserSettingsNet)
        '
        On Error Resume Next
        '
        Me.Icon = My.Resources.ico101
        '
        _SelectedPhrase = ""
        '
        mUserSettings = uUserSettings
        '
        txtPhrase.Visible = False
        lstPhrase.Visible = True
        cmdSave.Visible = False
        cmdEdit.Visible = True
        cmdInsert.Visible = True
        '
        Call LoadPhraseList()
    End Sub
    Private Sub SetupForEdit()
        '
        On Error Resume Next
        '
        txtPhrase.Visible = True
        lstPhrase.Visible = False
        cmdSave.Visible = True
        cmdEdit.Visible = False
        cmdInsert.Visible = False
        '
        Call LoadPhraseText()
    End Sub
    Private Sub LoadPhraseList()
        '
        On Error Resume Next
        '
        Dim uBPhrase() As String
        Dim uBLastPhrase As Integer
        Dim loopc As Integer
        '
        If mUserSettings.Phrases.Length > 0 Then
            '
            uBPhrase = Split(mUserSettings.Phrases, Environment.NewLine)
            uBLastPhrase = UBound(uBPhrase)
            '
            With lstPhrase
                .Items.Clear()
                For loopc = 0 To uBLastPhrase
                    .Items.Add(uBPhrase(loopc))
                Next
                ' Preselecting the first item lets Insert return a phrase without a click.
                .SelectedIndex = 0
            End With
        Else
            lstPhrase.Items.Clear()
        End If
        '
    End Sub
    Private Sub LoadPhraseText()
        '
        On Error Resume Next
        '
        txtPhrase.Text = mUserSettings.Phrases
        '
    End Sub
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        '
        On Error Resume Next
        '
        _SelectedPhrase = ""
        ' Hiding keeps the instance alive so the caller can still read SelectedPhrase.
        Me.Hide()
    End Sub
    Private Sub cmdEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEdit.Click
        '
        On Error Resume Next
        '
        Call SetupForEdit()
        '
    End Sub
    Private Sub cmdInsert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdInsert.Click
        '
        On Error Resume Next
        '
        _SelectedPhrase = lstPhrase.Text
        Me.Hide()
        '
    End Sub
    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        '
        On Error Resume Next
        '
        _SelectedPhrase = ""
        '
        If txtPhrase.Text <> mUserSettings.Phrases Then
            mUserSettings.Phrases = txtPhrase.Text
        End If
        '
        Me.Hide()
        '
    End Sub
End Class
End Namespace
