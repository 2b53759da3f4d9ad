' Holds the calendar form's view-mode flags, lazily created helper objects and status string, and
' restores its saved window placement when it loads. Form_Load reads placement through
' RegistryCalSettings, checks it against the connected screens, and falls back to the primary
' working area when nothing was saved or the saved point is off every screen. The view-mode
' members and status properties all read or write private backing fields.
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports QUAVABEX.Security
Imports OABL2021.Shared
Imports OABL2021.tsoCalendarB
Imports QUAVABEX.OABL2021.Shared
Imports Newtonsoft.Json
Imports OALib
Imports OALib.DB
Imports QUAVABEX.Browser
Imports QUAVABEX.FormModels
Imports System.Web


Namespace QUAVABEX
Partial Public Class frmAccCalMain
    Inherits System.Windows.Forms.Form

    Private WithEvents tblWeekView As TableLayoutPanel
    Private WithEvents tblWeekend As TableLayoutPanel
    Private WithEvents tblColumnView As TableLayoutPanel
    Private WithEvents tblCalTrio As TableLayoutPanel
    Private WithEvents tblMain As TableLayoutPanel
    Private WithEvents picCover As PictureBox
    Private WithEvents Button1 As Button
    Private WithEvents timerShutdown As Timer
    Private WithEvents tsbNewTask As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbNewAppt As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbNewAllDay As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbPrintDay As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbViewDay As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbViewWeek As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbViewMonth As System.Windows.Forms.ToolStripButton
    Private WithEvents tsbViewYear As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents tsbPhoneBook As System.Windows.Forms.ToolStripButton
    Private WithEvents tsSepPhoneBook As ToolStripSeparator
    Private WithEvents tsbCategory As System.Windows.Forms.ToolStripButton
    Private WithEvents tslCategory As ToolStripLabel
    Private WithEvents ToolStripLabel1 As ToolStripLabel
    Private WithEvents tsbTouchScreen As ToolStripButton
    Private WithEvents mnuHelpOAWebsite As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuShowReminders As ToolStripMenuItem
    Private WithEvents mnuFile_LoginRecoverySetup As ToolStripMenuItem

    ''' <summary>
    ''' "d" is the .NET standard format specifier for a short date, so callers can pass this to
    ''' ToString or Format.
    ''' </summary>
    Public ReadOnly Property ShortDate() As String
        Get
            Return "d"
        End Get
    End Property

    Public Sub SetShowMode_Day()
        mShowMode = DayType.Day
    End Sub
    Public Function IsShowMode_Day() As Boolean
        Return mShowMode = DayType.Day
    End Function
    Public Function IsShowMode_Week() As Boolean
        Return mShowMode = DayType.Week
    End Function
    Public Function IsShowMode_Column() As Boolean
        Return mShowMode = DayType.Column
    End Function

    ''' <summary>
    ''' Created on first read, so callers never get Nothing unless Nothing was explicitly assigned
    ''' through the setter; even then the next read replaces it with a fresh instance.
    ''' </summary>
    Public Property LastCalSearchOptions As CalSearchOptions
        Get
            If mLastCalSearchOptions Is Nothing Then
                mLastCalSearchOptions = New CalSearchOptions
            End If
            Return mLastCalSearchOptions
        End Get
        Set(value As CalSearchOptions)
            mLastCalSearchOptions = value
        End Set
    End Property
    ''' <summary>
    ''' Created lazily on first access and then reused, so every caller shares one AccGDIForm
    ''' instance.
    ''' </summary>
    Private ReadOnly Property GDIForm As AccGDIForm
        Get
            If mGDIForm Is Nothing Then
                mGDIForm = New AccGDIForm
            End If
            Return mGDIForm
        End Get
    End Property
    Public Property AppStatus() As String
        Get
            ' An empty status reads as "NORMAL" to callers.
            If msAppStatus.Length = 0 Then
                Return "NORMAL"
            End If

            Return msAppStatus
        End Get
        Set(ByVal value As String)
            msAppStatus = value
        End Set
    End Property
    Public ReadOnly Property IsAppStatusBusy() As Boolean
        Get
            ' Reads the backing field, so only an exact, case-sensitive "BUSY" counts.
            Return msAppStatus = "BUSY"
        End Get
    End Property


    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any failing statement below is skipped and loading continues, so a bad registry value
        ' cannot stop the form from opening.
        On Error Resume Next
        ' These normal sizes are recorded before anything can rescale the toolbar or its buttons.
        miSizeNormal_Toolbar = Toolbar1.ImageScalingSize.Height
        miSizeNormal_ToolButton = tsbTouchScreen.Size.Height

        Dim cFormReg As New RegistryCalSettings

        If cFormReg.GetMainFormSaved Then
            Dim centerPoint As Drawing.Point = cFormReg.GetMainFormLocation
            Dim screens() As Screen = Screen.AllScreens
            Dim foundscreen As Screen = Nothing

            Dim index As Integer
            ' The first screen whose working area contains the saved point wins.
            For index = 0 To screens.GetUpperBound(0)
                If screens(index).WorkingArea.Contains(centerPoint) Then
                    foundscreen = screens(index)
                    Exit For
                End If
            Next

            ' The saved point lies on no current screen, so the window fills the primary screen's
            ' working area instead.
            If foundscreen Is Nothing Then
                Me.Location = My.Computer.Screen.WorkingArea.Location
                Me.Size = My.Computer.Screen.WorkingArea.Size
            Else
                Me.Location = cFormReg.GetMainFormLocation
                Dim sView As Drawing.Size = cFormReg.GetMainFormSize
                ' Saved size is applied only if it fits the found screen in both dimensions. With
                ' a 1920x1040 working area, 1600x900 is applied, but 2000x900 keeps the current
                ' size.
                If foundscreen.WorkingArea.Height >= sView.Height Then
                    If foundscreen.WorkingArea.Width >= sView.Width Then
                        Me.Size = sView
                    End If
                End If
            End If

            ' Only Maximized is restored; any other saved state, including Minimized, opens as
            ' Normal.
            If cFormReg.GetMainFormWindowState = FormWindowState.Maximized Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If
        Else
            Me.Location = My.Computer.Screen.WorkingArea.Location
            Me.Size = My.Computer.Screen.WorkingArea.Size
        End If

        ' Pumps pending messages for about 20 ms so the repositioned window can process layout and
        ' paint before loading continues.
        Application.DoEvents()
        Dim termTime As Date
        termTime = Now.AddMilliseconds(20)
        Do While termTime > Now
            Application.DoEvents()
        Loop
    End Sub

End Class
End Namespace
