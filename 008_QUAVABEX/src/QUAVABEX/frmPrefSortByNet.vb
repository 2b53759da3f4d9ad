' Small dialog that records whether a list is sorted by company. The caller passes the current
' choice to SetupForm, shows the form, and after it hides reads IsSave and then SortByCompany.
' optSort1 stands for sorting by company.
Namespace QUAVABEX
Public Class frmPrefSortByNet
    Private mbIsSave As Boolean
    Private mbSortByCompany As Boolean
    Public ReadOnly Property IsSave() As Boolean
        Get
            IsSave = mbIsSave
        End Get
    End Property
    Public ReadOnly Property SortByCompany() As Boolean
        Get
            SortByCompany = mbSortByCompany
        End Get
    End Property
    Public Sub SetupForm(ByVal bSortByCompany As Boolean)
        On Error Resume Next
        Me.Icon = My.Resources.ico101
        ' Resetting here stops a reused, hidden instance from still reporting a save from an
        ' earlier showing.
        mbIsSave = False
        mbSortByCompany = bSortByCompany
        If mbSortByCompany Then
            optSort1.Checked = True
        Else
            optSort0.Checked = True
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        mbIsSave = False
        Me.Hide()
    End Sub

    Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
        On Error Resume Next
        ' Only Save copies the radio state. After Cancel, SortByCompany keeps the value passed to
        ' SetupForm.
        mbSortByCompany = optSort1.Checked
        mbIsSave = True
        Me.Hide()
    End Sub
End Class
End Namespace
