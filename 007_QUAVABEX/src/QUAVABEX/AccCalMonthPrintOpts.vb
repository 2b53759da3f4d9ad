' Holds the on/off choices for printing a month calendar and converts them to and from a compact
' settings string of three-letter tokens joined by semicolons. A new instance starts from
' SetDefaults. ReadSettingsValue replaces the flags from a stored string, and WriteSettingsValue
' produces that string from the current flags. Only flags that are True are written, so a token's
' presence means True and its absence means False. BlankPages has no token and is not carried in
' the settings string.
Option Explicit On

Namespace QUAVABEX
Public Class AccCalMonthPrintOpts

    Public BlankPages As Boolean
    Public NoWeekends As Boolean
    Public DayColorDescriptions As Boolean

    Public AllDayEvents As Boolean
    Public Appts As Boolean
    Public Tasks As Boolean
    Public CompletedTasks As Boolean
    Public StartTime As Boolean
    Public EndTime As Boolean
    Public DueDate As Boolean
    Public Priority As Boolean
    Public Subject As Boolean
    Public Location As Boolean
    Public ContactLinks As Boolean
    Public Comments As Boolean

    ''' <summary>
    ''' Each token is what is stored in saved settings, so renaming one means older stored strings
    ''' no longer set that flag.
    ''' </summary>
    Private Const mcNoWeekends As String = "now"
    Private Const mcDayColorDescriptions As String = "dcd"

    Private Const mcAllDayEvents As String = "ald"
    Private Const mcAppts As String = "app"
    Private Const mcTasks As String = "tas"
    Private Const mcCompletedTasks As String = "cta"
    Private Const mcStartTime As String = "stt"
    Private Const mcEndTime As String = "end"
    Private Const mcDueDate As String = "due"
    Private Const mcPriority As String = "pri"
    Private Const mcSubject As String = "sub"
    Private Const mcLocation As String = "loc"
    Private Const mcContactLinks As String = "con"
    Private Const mcComments As String = "com"
    Private Const mcSep As String = ";"

    Public Sub ReadSettingsValue(sSettings As String)
        On Error Resume Next

        Dim i As Integer
        Dim iUbound As Integer
        Dim aToks() As String

        sSettings = Trim(sSettings)
        ' Blank or whitespace-only input leaves every flag as it was. Writing all flags False
        ' therefore produces "", and reading that back restores nothing rather than clearing the
        ' flags.
        If sSettings.Length > 0 Then
            ' Any non-empty string first clears all flags, so flags whose tokens are absent end up
            ' False, not at their defaults.
            Clear()

            ' Wrapping in separators means "app;tas" splits into "", "app", "tas", "". The empty
            ' pieces are skipped below, leaving Appts and Tasks True and all else False.
            sSettings = mcSep + sSettings + mcSep

            aToks = Split(sSettings, mcSep)
            iUbound = aToks.GetUpperBound(0)
            For i = 0 To iUbound
                If aToks(i).Length > 0 Then
                    ' Unknown tokens match no case and are ignored.
                    Select Case aToks(i)

                        Case mcNoWeekends
                            NoWeekends = True
                        Case mcDayColorDescriptions
                            DayColorDescriptions = True

                        Case mcAllDayEvents
                            AllDayEvents = True
                        Case mcAppts
                            Appts = True
                        Case mcTasks
                            Tasks = True
                        Case mcCompletedTasks
                            CompletedTasks = True
                        Case mcStartTime
                            StartTime = True
                        Case mcEndTime
                            EndTime = True
                        Case mcDueDate
                            DueDate = True
                        Case mcPriority
                            Priority = True
                        Case mcSubject
                            Subject = True
                        Case mcLocation
                            Location = True
                        Case mcContactLinks
                            ContactLinks = True
                        Case mcComments
                            Comments = True
                    End Select
                End If
            Next i
        End If
    End Sub

    Public Function WriteSettingsValue() As String
        On Error Resume Next
        Dim sRet As String

        sRet = ""
        ' Each True flag appends the separator and then its token, so the result starts with ";".
        ' For example, Appts and Subject give ";app;sub", which ReadSettingsValue accepts as is.
        If NoWeekends Then
            sRet = sRet & mcSep & mcNoWeekends
        End If
        If DayColorDescriptions Then
            sRet = sRet & mcSep & mcDayColorDescriptions
        End If

        If AllDayEvents Then
            sRet = sRet & mcSep & mcAllDayEvents
        End If
        If Appts Then
            sRet = sRet & mcSep & mcAppts
        End If
        If Tasks Then
            sRet = sRet & mcSep & mcTasks
        End If
        If CompletedTasks Then
            sRet = sRet & mcSep & mcCompletedTasks
        End If
        If StartTime Then
            sRet = sRet & mcSep & mcStartTime
        End If
        If EndTime Then
            sRet = sRet & mcSep & mcEndTime
        End If
        If DueDate Then
            sRet = sRet & mcSep & mcDueDate
        End If
        If Priority Then
            sRet = sRet & mcSep & mcPriority
        End If
        If Subject Then
            sRet = sRet & mcSep & mcSubject
        End If
        If Location Then
            sRet = sRet & mcSep & mcLocation
        End If
        If ContactLinks Then
            sRet = sRet & mcSep & mcContactLinks
        End If
        If Comments Then
            sRet = sRet & mcSep & mcComments
        End If

        WriteSettingsValue = sRet

    End Function

    ''' <summary>
    ''' Every flag is on except BlankPages, NoWeekends, DayColorDescriptions and Comments.
    ''' </summary>
    Public Sub SetDefaults()
        On Error Resume Next
        BlankPages = False
        NoWeekends = False
        DayColorDescriptions = False

        AllDayEvents = True
        Appts = True
        Tasks = True
        CompletedTasks = True
        StartTime = True
        EndTime = True
        DueDate = True
        Priority = True
        Subject = True
        Location = True
        ContactLinks = True
        Comments = False


    End Sub

    Public Sub Clear()
        On Error Resume Next
        BlankPages = False
        NoWeekends = False
        DayColorDescriptions = False

        AllDayEvents = False
        Appts = False
        Tasks = False
        CompletedTasks = False
        StartTime = False
        EndTime = False
        DueDate = False
        Priority = False
        Subject = False
        Location = False
        ContactLinks = False
        Comments = False

    End Sub

    ''' <summary>
    ''' Because it starts from defaults, an instance that never reads a non-empty string prints with
    ''' the SetDefaults choices.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        SetDefaults()

    End Sub

End Class
End Namespace
