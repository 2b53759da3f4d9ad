' Two classes back one step of a contact import wizard. ImportStartForm shows a summary of the
' file, contact count and duplicate handling, then records which button hid it.
' ImportWizardOptions holds the duplicate-check mode and merge flags. Callers run SetupForm before
' showing the form, then read Canceled and BackPressed once it is hidden.
Option Explicit On

Imports System.Runtime.InteropServices


Namespace QUAVABEX
Public Class ImportStartForm

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        msBaseTitle = Me.Text
    End Sub

    Private mbOKPressed As Boolean
    Private mbBackPressed As Boolean
    ''' <summary>
    ''' Captured once in the constructor so that repeated SetupForm calls rebuild the title from the
    ''' designer text and never append a second file name.
    ''' </summary>
    Private msBaseTitle As String
    Property ErrorDescription() As String

    Public ReadOnly Property Canceled() As Boolean
        Get
            ' True when neither flag is set, which includes closing the window without using a
            ' button, because SetupForm resets both flags.
            Return Not (mbOKPressed Or mbBackPressed)
        End Get
    End Property

    Public ReadOnly Property BackPressed() As Boolean
        Get
            Return mbBackPressed
        End Get
    End Property


    Private Sub btnCancel_Click(
            ByVal sender As System.Object,
            ByVal e As System.EventArgs) _
        Handles btnCancel.Click

        mbBackPressed = False
        mbOKPressed = False
        ' hides this form.
        Me.Hide()

    End Sub 'btnCancel_Click

    Private Sub btnNext_Click(
        ByVal sender As System.Object,
        ByVal e As System.EventArgs) _
    Handles btnNext.Click

        ' If the user declines, the flags are left unchanged and the form stays visible.
        If MAIN1.oaMsgBoxYesNo(Me, "Are you sure you want to begin the import?", "", False, False) = False Then
            Exit Sub
        End If

        mbBackPressed = False
        mbOKPressed = True
        ' hides this form.
        Me.Hide()

    End Sub 'btnNext_Click

    Private Sub btnBack_Click(
        ByVal sender As System.Object,
        ByVal e As System.EventArgs) _
    Handles btnBack.Click

        mbBackPressed = True
        mbOKPressed = False
        Me.Hide()

    End Sub 'btnBack_Click


    ''' <summary>
    ''' Returns 0 on success, the Integer default, since only the Catch assigns a result. Any
    ''' exception returns -44 and puts the exception text in ErrorDescription.
    ''' </summary>
    Public Function SetupForm(ByVal sFileName As String, iContactCount As Integer, sDupDesc As String) As Integer

        Try

            _ErrorDescription = ""
            ' default these to false.
            mbOKPressed = False
            mbBackPressed = False

            Me.Icon = My.Resources.ico101

            Me.Text = msBaseTitle
            ' The file name is added to the title only when the file exists; the message text
            ' below shows the path either way.
            If IO.File.Exists(sFileName) = True Then
                Me.Text = msBaseTitle & " - " & IO.Path.GetFileName(sFileName)
            End If

            Dim sMsg As String
            sMsg = "Importing from file: " & vbCrLf & "    " & sFileName & vbCrLf & vbCrLf
            sMsg = sMsg & "Number of contacts: " & iContactCount.ToString & vbCrLf & vbCrLf
            sMsg = sMsg & sDupDesc & vbCrLf & vbCrLf
            sMsg = sMsg & "Select 'Start Import' above to import the contacts." & vbCrLf
            txtMsg.Text = sMsg

        Catch ex As Exception
            SetupForm = -44
            _ErrorDescription = ex.ToString

        End Try

    End Function

End Class

Public Class ImportWizardOptions

#Region " Duplicate Options "

    Private Enum ImportDupCheck_Enum
        None = 0
        EmailOnly = 1
        EmailFirstLast = 2
    End Enum

    ''' <summary>
    ''' Starts as None, the enum's zero value, until one of the Set methods changes it.
    ''' </summary>
    Private Property DupCheck() As ImportDupCheck_Enum

    Public Function IsDupCheck_None() As Boolean
        Return (DupCheck = ImportDupCheck_Enum.None)
    End Function

    Public Function IsDupCheck_EmailOnly() As Boolean
        Return (DupCheck = ImportDupCheck_Enum.EmailOnly)
    End Function


    Public Function IsDupCheck_EmailFirstLast() As Boolean
        Return (DupCheck = ImportDupCheck_Enum.EmailFirstLast)
    End Function

    Public Sub SetDupCheck_None()
        DupCheck = ImportDupCheck_Enum.None
    End Sub

    Public Sub SetDupCheck_EmailOnly()
        DupCheck = ImportDupCheck_Enum.EmailOnly
    End Sub

    Public Sub SetDupCheck_EmailFirstLast()
        DupCheck = ImportDupCheck_Enum.EmailFirstLast
    End Sub

    Public Property DupMergeAddress() As Boolean


    Public Property DupMergePhone() As Boolean

    Public Property DupMergeCategory() As Boolean

#End Region

End Class


End Namespace
