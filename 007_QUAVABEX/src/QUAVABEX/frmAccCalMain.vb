' Declares the fields and constants of a Windows Forms main form class, with no logic of its own.
' It holds event-bound controls plus state for the current view mode, context popups, printing,
' toolbar sizing and session checks.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports System.Net.NetworkInformation
Imports System.Net.Http
Imports Newtonsoft.Json
Imports System.Threading

Imports System.Net.Http.Headers


Namespace QUAVABEX
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmAccCalMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers bind to these controls through Handles clauses, and assigning a new
    ''' instance to the field moves those bindings to it.
    ''' </summary>
    Friend WithEvents rbWebAppt As rbWebBrowser
    Friend WithEvents rbWebTask As rbWebBrowser
    Friend WithEvents timerMidnight As System.Windows.Forms.Timer
    Friend WithEvents mnuAccountAdmins As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbSwitchScreen As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuHelpOAMobile As ToolStripMenuItem
    Friend WithEvents tsbOAMobile As ToolStripButton
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents mPopTaskPrint As ToolStripMenuItem
    Friend WithEvents mPopApptPrint As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents mnuFontSize As ToolStripMenuItem
    Friend WithEvents mnuMyAccount As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents tslShutoff As System.Windows.Forms.ToolStripLabel

#Region "CONSTANTS/ENUMS/DECLS"
    ''' <summary>
    ''' "d" is the .NET standard short date format specifier, so dates formatted with it follow the
    ''' current culture's short date pattern.
    ''' </summary>
    Private Const mcShortDate As String = "d"
    Private mGDIForm As AccGDIForm

    Private mbShowingMiniCalColors As Boolean
    Public bMinOnStartup As Boolean
    Private mbFormIsSetup As Boolean

    ''' <summary>
    ''' Equals mcShow_Column below, the highest of the view mode values.
    ''' </summary>
    Private Const mcShowColumn_Max As Integer = 4
    Private mlShowUidCount As Integer
    Private mlDefaultShowIndex As Integer
    ''' <summary>
    ''' These popup fields record which item a context popup was opened for, whether it is a task or
    ''' all-day, and its show index.
    ''' </summary>
    Private msPopupTaskID As String
    Private msPopupApptID As String
    Private mbPopupIsTask As Boolean
    Private mbPopupIsAllDay As Boolean
    Private mlPopupShowIndex As Integer
    Private msPopupContactEntryID As String
    Private msPopupContactItemID As String
    Private msPopupContactItemType As String

    Public mViewWeek As DorvaZa.CalView.DaysResult

    Public mbShowInactiveColorKeys As Boolean
    Private mbShowInactiveCalCats As Boolean
    Public mShowMode As Integer
    ''' <summary>
    ''' The five view modes stored in mShowMode run from 0 to 4.
    ''' </summary>
    Public Const mcShow_Day As Integer = 0
    Public Const mcShow_Week As Integer = 1
    Public Const mcShow_Month As Integer = 2
    Public Const mcShow_Year As Integer = 3
    Public Const mcShow_Column As Integer = 4
    Private mbHideDayAppts As Boolean
    Private mbHideDayTasks As Boolean
    Private mLastCalSearchOptions As QUAVABEX.FormModels.CalSearchOptions

    ''' <summary>
    ''' Paired with mdLastLoadData_Date below.
    ''' </summary>
    Private Const mcLastLoadData_TimeOut As Integer = 20
    Private mdLastLoadData_Date As Date
    Private mBackgroundQUAVABEXPrintDoc As QUAVABEXPrintDocument
    Private mbPrinting As Boolean
    Private mbHanderAdded As Boolean
    Private mContextMainMenu As ToolStripMenuItem

    Private mApiCalendarDDE As AccApiCalendarComm
    ''' <summary>
    ''' Because it is Shared, every instance of the form reads and writes the same value.
    ''' </summary>
    Private Shared msDoRequestDataResult As String

    Private mbSizeIsBig As Boolean
    Private miSizeNormal_Toolbar As Integer
    Private miSizeNormal_ToolButton As Integer
    ''' <summary>
    ''' Although named like a field, this is a constant, paired with the normal size fields above
    ''' and the mbSizeIsBig flag.
    ''' </summary>
    Private Const miSizeAdjust_Toolbar As Integer = 10

    Private mValidateSession As AccSessionValidateControl

#End Region
End Class
End Namespace
