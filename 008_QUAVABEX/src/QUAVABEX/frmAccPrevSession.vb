' Notice window that the user cannot close until its owner sets ForceClose. It also limits
' repaints: RefreshMe repaints only while Timer1 is idle, then runs the timer for 100 ms, and
' calls that arrive in that window are ignored.
Option Strict On
Option Explicit On

Imports System.Windows.Forms

Namespace QUAVABEX
Public Class frmAccPrevSession
    '
    Public ForceClose As Boolean
    '
    Public Sub RefreshMe()
        On Error Resume Next
        If Timer1.Enabled = True Then
            Exit Sub
        End If
        Refresh()
        Application.DoEvents()
        Timer1.Interval = 100
        Timer1.Enabled = True
    End Sub
    '
    Private Sub Timer1_Tick(eventSender As System.Object, eventArgs As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        '
        Timer1.Enabled = False
    End Sub
    '
    Private Sub frmAccPrevSession_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = My.Resources.ico101
    End Sub
    '
    Private Sub myFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        '
        If e.CloseReason = CloseReason.UserClosing And Not ForceClose Then
            ' Only closes with the UserClosing reason are blocked; closes for any other reason go
            ' through.
            e.Cancel = True
        End If
    End Sub
End Class
End Namespace
