Imports System.ComponentModel
Imports System.Windows.Forms

Imports DorvaZa

Namespace QUAVABEX
Partial Public Class frmAccCalMain
  Inherits System.Windows.Forms.Form

  'Required by the Windows Form Designer

  ''' <summary>
  ''' Upper bound 3 gives four entries, indices 0 to 3; the arrays below use the same bound.
  ''' </summary>
  Public msShowUids(3) As String                      ' Key = calendarId- used to figure which calendar is requested
  Public msShowCatID(3) As String                     ' which cat to display on screen (usually '')

  Public mDayColorKeysApi(3) As CalDayColor.DayColorListResult ' Used to get colors for Upcoming Activities
  Public mCalendarNetCats(3) As CalView.CatListResult ' valid categories
  Private mMiniCalColors(3) As CalColorDate.ColorDateListResult ' Mini calendar colors from API

  Private msAppStatus As String = ""
  Public mViewDay(3) As CalView.DayResult
  Private WithEvents mContextMenu As ContextMenuStrip = Nothing
  Private msReminderMessage As String = ""

  Public Sub New()
    InitializeComponent()
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    Try
      ' components stays Nothing when the designer adds no components.
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      ' Runs in Finally so the base form is still disposed if components.Dispose throws.
      MyBase.Dispose(disposing)
    End Try
  End Sub

End Class

End Namespace
