' Holds the form's shared state for sorting, drag-and-drop targets, a folder context menu and a
' button pad, plus its construction and disposal; the constructor builds the designer controls,
' and disposal releases the designer component container before the base form.
Imports System.Data.SqlClient
Imports System.ComponentModel

Namespace QUAVABEX
Partial Public Class DbmainFrm
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region "MEMBER VARIABLES"
    Private msAppStatus As String = ""
    ''' <summary>
    ''' The bound 2 gives three slots (indices 0 to 2), paired by index with mbSortDescending.
    ''' </summary>
    Public msSortFieldIDs(2) As String
    Public mbSortDescending(2) As Boolean

    ''' <summary>
    ''' Created by the field initializer, so it exists before InitializeComponent runs in the
    ''' constructor.
    ''' </summary>
    Public WithEvents txtDashboardRecordID As System.Windows.Forms.TextBox = New System.Windows.Forms.TextBox()

    Private mbDroppingOK As Boolean = False
    Private mbDroppingOnFolders As Boolean = False
    Private mbDroppingOnSR As Boolean = False

    Private msContentMenuFolderID As String = ""
    Private msContentMenuFolderName As String = ""
    Private msContentMenuFolderFullName As String = ""

    Private msButtonPadClickResult As String = ""
    Private miButtonPadCount As Integer = 0
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is still disposed even if releasing components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

#Region "FORM HANDLERS"

#End Region

#Region "CONTROL HANDLERS"

#End Region

End Class
End Namespace
