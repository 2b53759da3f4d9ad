' Shows a dialog for choosing a contact access level to search by. Search stores the chosen level
' and its display text and sets bSearch to True, while Cancel sets bSearch to False. Both only
' hide the form, so the caller reads bSearch, AccessLevel_Desc and the IsAccessLevel_ checks from
' the instance afterwards.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Namespace QUAVABEX
Public Class frmSearchByContactAccessNet
    ''' <summary>
    ''' Read from outside only through the IsAccessLevel_ functions; PublicAll has no function, so
    ''' it shows as all four returning False.
    ''' </summary>
    Dim AccessLevel As AccessLevel_Enum
    Public AccessLevel_Desc As String

    Private Enum AccessLevel_Enum
        Owner = 0
        Proxy = 1
        PublicReadOnlyAll = 2
        PublicReadOnlyInfo = 3
        PublicAll = 4
    End Enum

    Function IsAccessLevel_Owner() As Boolean
        IsAccessLevel_Owner = (AccessLevel = AccessLevel_Enum.Owner)
    End Function

    Function IsAccessLevel_Proxy() As Boolean
        IsAccessLevel_Proxy = (AccessLevel = AccessLevel_Enum.Proxy)
    End Function

    Function IsAccessLevel_PublicReadOnlyAll() As Boolean
        IsAccessLevel_PublicReadOnlyAll = (AccessLevel = AccessLevel_Enum.PublicReadOnlyAll)
    End Function

    Function IsAccessLevel_PublicReadOnlyInfo() As Boolean
        IsAccessLevel_PublicReadOnlyInfo = (AccessLevel = AccessLevel_Enum.PublicReadOnlyInfo)
    End Function

    ''' <summary>
    ''' True only after Search; Load and Cancel set it to False.
    ''' </summary>
    Public bSearch As Boolean
    Private Sub cmdSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSearch.Click
        On Error Resume Next
        bSearch = True

        ' Any other state of the options, including none checked, falls to the Else branch and
        ' gives PublicAll with "Everyone".
        If optContactAccess0.Checked Then
            AccessLevel = AccessLevel_Enum.Owner
            AccessLevel_Desc = "Owner Only"
        ElseIf optContactAccess1.Checked Then
            AccessLevel = AccessLevel_Enum.Proxy
            AccessLevel_Desc = "Owner and Proxy"
        ElseIf optContactAccess3.Checked Then
            AccessLevel = AccessLevel_Enum.PublicReadOnlyAll
            AccessLevel_Desc = "Readonly"
        ElseIf optContactAccess4.Checked Then
            AccessLevel = AccessLevel_Enum.PublicReadOnlyInfo
            AccessLevel_Desc = "Readonly (Info only)"
        Else
            AccessLevel = AccessLevel_Enum.PublicAll
            AccessLevel_Desc = "Everyone"
        End If

        ' Hiding instead of closing keeps the fields set above on the instance.
        Me.Hide()
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        ' AccessLevel and AccessLevel_Desc are left as an earlier Search set them.
        bSearch = False
        Me.Hide()
    End Sub

    Private Sub frmSearchByContactAccess_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Me.Icon = My.Resources.Resources.ico101

        bSearch = False
    End Sub
End Class
End Namespace
