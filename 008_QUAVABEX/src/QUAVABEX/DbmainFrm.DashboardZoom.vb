' Pushes one zoom value to all three web dashboards and releases the text-size dashboard form once
' it closes, first detaching it from this form's controls.
Imports Microsoft.Win32
Imports QUAVABEX.SharedFunctions
Imports DorvaZa
Imports Oadbook
Imports OaWebpushClient

Namespace QUAVABEX
Partial Public Class DbmainFrm
    Inherits System.Windows.Forms.Form

    Private Enum CustomizeMainScreenDefault_Enum
        Folders = 0
        Marketing = 1
        Crm = 2
        Dashboard = 3
        Other = 4
    End Enum

    Public Delegate Sub DoRequestDataCallback(
                        ByVal sRequest As String)

    Private Sub MySetDashboardZoom()
        Try
            ' The zoom is read once, so all three dashboards get the same value.
            Dim hZoom As Decimal = ZoomValue()
            rbWebDashboard0.UpdateZoom(hZoom)
            rbWebDashboard1.UpdateZoom(hZoom)
            rbWebDashboard2.UpdateZoom(hZoom)
        Catch ex As Exception

        End Try
    End Sub



    Private Sub mTextSizeDashboardForm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles mTextSizeDashboardForm.FormClosed
        Try
            ' The closed form is detached from this form's Controls first, so the collection does
            ' not keep a disposed child.
            If Me.Controls.Contains(mTextSizeDashboardForm) Then
                Me.Controls.Remove(mTextSizeDashboardForm)
            End If
            ' The check skips Dispose when disposal is already underway or done.
            If Not mTextSizeDashboardForm.Disposing AndAlso Not mTextSizeDashboardForm.IsDisposed Then mTextSizeDashboardForm.Dispose()
            ' Clearing the field lets later code see that no text-size form is open.
            mTextSizeDashboardForm = Nothing
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
