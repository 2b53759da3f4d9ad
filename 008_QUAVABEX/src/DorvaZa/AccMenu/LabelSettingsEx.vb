' Extends the saved label settings with run-time values the label merge needs, and works out which
' cells of a label sheet to fill when printing starts partway down a sheet. The constructor copies
' the saved fields from a LabelSettings instance. Callers then set the grid size, the selected
' start cell, the contact count and the capability flags before calling SetEconomizeValues, which
' reads them and writes the Econ* results. SetEconomizeValues calls myEconFlags to build per-cell
' flag strings for the first and last page. The output-destination helpers only set or compare the
' inherited SendOutputTo.
Option Explicit On
Option Infer Off
Option Strict On

Imports QUAVABEX.AccMenuConstants

Namespace DorvaZa.AccMenu
Public Class LabelSettingsEx
   Inherits LabelSettings

   ''' <summary>
   ''' Backing field for WordProcessor; the constructor does not copy it, so it keeps the enum's
   ''' default value until the property is assigned.
   ''' </summary>
   Protected miWordProcessor As WordProcessor_Enum

   ''' <summary>
   ''' Copies each listed setting from the given instance into this one; the members declared in
   ''' this class are not copied and start at their defaults (False, 0 or Nothing), apart from the
   ''' two values reset below.
   ''' </summary>
   Public Sub New(settings As LabelSettings)
      With settings
         IsQuick = .IsQuick
         DocPathAndFile = .DocPathAndFile
         UseReturnAddress = .UseReturnAddress
         ReturnAddressDesc = .ReturnAddressDesc
         SendOutputTo = .SendOutputTo
         PrinterDeviceName = .PrinterDeviceName
         EmailSubject = .EmailSubject
         EmailAsAttachment = .EmailAsAttachment
         RangeIsSelect = .RangeIsSelect
         RangeSize = .RangeSize
         RangeStart = .RangeStart
         RangeEnd = .RangeEnd
         UsePostalReg = .UsePostalReg
         UseBarcode = .UseBarcode
         IsCopyToLog = .IsCopyToLog
         IsTrackLog = .IsTrackLog
         TrackText = .TrackText
         ContactNameFormat = .ContactNameFormat
         UseContactName = .UseContactName
         UseContactPosition = .UseContactPosition
         UseContactCompany = .UseContactCompany
         UseContactDept = .UseContactDept
         SkipLineCount = .SkipLineCount
         CopyCount = .CopyCount
         UseEconomize = .UseEconomize
      End With

      ' These two start as empty strings rather than Nothing, so they read as empty until the
      ' merge code fills them.
      ReturnAddressValue = ""
      ContactNameValue = ""

   End Sub

   ''' <summary>
   ''' Values outside WordProcessor_Min..WordProcessor_Max are dropped without an error, leaving the
   ''' previous value in place.
   ''' </summary>
   Public Property WordProcessor() As WordProcessor_Enum
      Get
         WordProcessor = miWordProcessor
      End Get
      Set(ByVal vNewValue As WordProcessor_Enum)
         If (vNewValue >= WordProcessor_Min) AndAlso
            (vNewValue <= WordProcessor_Max) Then
            miWordProcessor = vNewValue
         End If
      End Set
   End Property

   Private _UseNameTitle As Boolean
   Public Property UseNameTitle() As Boolean
      Get
         UseNameTitle = _UseNameTitle
      End Get
      Set(ByVal value As Boolean)
         _UseNameTitle = value
      End Set
   End Property

   ''' <summary>
   ''' SetEconomizeValues uses this as the label count when neither IsQuick nor RangeIsSelect is
   ''' set, multiplied by CopyCount.
   ''' </summary>
   Private _TotalContactCount As Int32
   Public Property TotalContactCount() As Int32
      Get
         TotalContactCount = _TotalContactCount
      End Get
      Set(ByVal value As Int32)
         _TotalContactCount = value
      End Set
   End Property

   Private _NoPrinterDefault As Boolean
   Public Property NoPrinterDefault() As Boolean
      Get
         NoPrinterDefault = _NoPrinterDefault
      End Get
      Set(ByVal value As Boolean)
         _NoPrinterDefault = value
      End Set
   End Property

   Private _NoPrinterOther As Boolean
   Public Property NoPrinterOther() As Boolean
      Get
         NoPrinterOther = _NoPrinterOther
      End Get
      Set(ByVal value As Boolean)
         _NoPrinterOther = value
      End Set
   End Property

   Private _CanEmailMerge As Boolean
   Public Property CanEmailMerge() As Boolean
      Get
         CanEmailMerge = _CanEmailMerge
      End Get
      Set(ByVal value As Boolean)
         _CanEmailMerge = value
      End Set
   End Property

   Private _CanEmailSubject As Boolean
   Public Property CanEmailSubject() As Boolean
      Get
         CanEmailSubject = _CanEmailSubject
      End Get
      Set(ByVal value As Boolean)
         _CanEmailSubject = value
      End Set
   End Property

   Private _CanEmailAsAttachment As Boolean
   Public Property CanEmailAsAttachment() As Boolean
      Get
         CanEmailAsAttachment = _CanEmailAsAttachment
      End Get
      Set(ByVal value As Boolean)
         _CanEmailAsAttachment = value
      End Set
   End Property

   Private _ReturnAddressValue As String
   Public Property ReturnAddressValue() As String
      Get
         ReturnAddressValue = _ReturnAddressValue
      End Get
      Set(ByVal value As String)
         _ReturnAddressValue = value
      End Set
   End Property

   Private _ContactNameValue As String
   Public Property ContactNameValue() As String
      Get
         ContactNameValue = _ContactNameValue
      End Get
      Set(ByVal value As String)
         _ContactNameValue = value
      End Set
   End Property

   ''' <summary>
   ''' Must be True together with the inherited UseEconomize for SetEconomizeValues to build any
   ''' flag strings; otherwise that method only works out EconInsertBlanks.
   ''' </summary>
   Private _CanEconLabels As Boolean
   Public Property CanEconLabels() As Boolean
      Get
         CanEconLabels = _CanEconLabels
      End Get
      Set(ByVal value As Boolean)
         _CanEconLabels = value
      End Set
   End Property

   ''' <summary>
   ''' Lets SetEconomizeValues build flags for a run that spills past the first page; without it
   ''' such a run gets no flag strings and only EconInsertBlanks is set.
   ''' </summary>
   Private _CanEconLabelsAfter As Boolean
   Public Property CanEconLabelsAfter() As Boolean
      Get
         CanEconLabelsAfter = _CanEconLabelsAfter
      End Get
      Set(ByVal value As Boolean)
         _CanEconLabelsAfter = value
      End Set
   End Property

   ''' <summary>
   ''' Labels per row on one sheet; with DocNumberOfRows it gives the labels per page and is the
   ''' upper bound for SelectedColumn.
   ''' </summary>
   Private _DocNumberOfColumns As Int32
   Public Property DocNumberOfColumns() As Int32
      Get
         DocNumberOfColumns = _DocNumberOfColumns
      End Get
      Set(ByVal value As Int32)
         _DocNumberOfColumns = value
      End Set
   End Property

   Private _DocNumberOfRows As Int32
   Public Property DocNumberOfRows() As Int32
      Get
         DocNumberOfRows = _DocNumberOfRows
      End Get
      Set(ByVal value As Int32)
         _DocNumberOfRows = value
      End Set
   End Property

   ''' <summary>
   ''' Table cells per label horizontally; myEconFlags repeats each label's flag this many times,
   ''' and the flag header multiplies the column count by it.
   ''' </summary>
   Private _DocCellsAcross As Int32
   Public Property DocCellsAcross() As Int32
      Get
         DocCellsAcross = _DocCellsAcross
      End Get
      Set(ByVal value As Int32)
         _DocCellsAcross = value
      End Set
   End Property

   ''' <summary>
   ''' Table cells per label vertically; myEconFlags repeats each row of flags this many times, and
   ''' the header multiplies the row count by it.
   ''' </summary>
   Private _DocCellsDown As Int32
   Public Property DocCellsDown() As Int32
      Get
         DocCellsDown = _DocCellsDown
      End Get
      Set(ByVal value As Int32)
         _DocCellsDown = value
      End Set
   End Property

   ''' <summary>
   ''' Zero-based column of the first label to print; it must be below DocNumberOfColumns, or
   ''' SetEconomizeValues leaves every output cleared.
   ''' </summary>
   Private _SelectedColumn As Int32
   Public Property SelectedColumn() As Int32
      Get
         SelectedColumn = _SelectedColumn
      End Get
      Set(ByVal value As Int32)
         _SelectedColumn = value
      End Set
   End Property

   Private _SelectedRow As Int32
   Public Property SelectedRow() As Int32
      Get
         SelectedRow = _SelectedRow
      End Get
      Set(ByVal value As Int32)
         _SelectedRow = value
      End Set
   End Property

   ''' <summary>
   ''' Set by SetEconomizeValues when EconFlagsFirst holds flags for a partly used first page.
   ''' </summary>
   Private _IsEconFirst As Boolean
   Public Property IsEconFirst() As Boolean
      Get
         IsEconFirst = _IsEconFirst
      End Get
      Set(ByVal value As Boolean)
         _IsEconFirst = value
      End Set
   End Property

   Private _IsEconLast As Boolean
   Public Property IsEconLast() As Boolean
      Get
         IsEconLast = _IsEconLast
      End Get
      Set(ByVal value As Boolean)
         _IsEconLast = value
      End Set
   End Property

   ''' <summary>
   ''' IsEconBefore marks a run that fits on one page; IsEconAfter marks a run that goes onto later
   ''' pages and has at least one partial page.
   ''' </summary>
   Private _IsEconBefore As Boolean
   Public Property IsEconBefore() As Boolean
      Get
         IsEconBefore = _IsEconBefore
      End Get
      Set(ByVal value As Boolean)
         _IsEconBefore = value
      End Set
   End Property

   Private _IsEconAfter As Boolean
   Public Property IsEconAfter() As Boolean
      Get
         IsEconAfter = _IsEconAfter
      End Get
      Set(ByVal value As Boolean)
         _IsEconAfter = value
      End Set
   End Property

   ''' <summary>
   ''' A header "columnCells,rowCells;" followed by one character per table cell, '1' for a cell to
   ''' skip and '0' for a cell to fill; it is Nothing until SetEconomizeValues first runs.
   ''' </summary>
   Private _EconFlagsFirst As String
   Public Property EconFlagsFirst() As String
      Get
         EconFlagsFirst = _EconFlagsFirst
      End Get
      Set(ByVal value As String)
         _EconFlagsFirst = value
      End Set
   End Property

   Private _EconFlagsLast As String
   Public Property EconFlagsLast() As String
      Get
         EconFlagsLast = _EconFlagsLast
      End Get
      Set(ByVal value As String)
         _EconFlagsLast = value
      End Set
   End Property

   ''' <summary>
   ''' Number of empty labels to put ahead of the first contact when no flag string covers the
   ''' skipped cells.
   ''' </summary>
   Private _EconInsertBlanks As Int32
   Public Property EconInsertBlanks() As Int32
      Get
         EconInsertBlanks = _EconInsertBlanks
      End Get
      Set(ByVal value As Int32)
         _EconInsertBlanks = value
      End Set
   End Property

   ''' <summary>
   ''' Each of these four only assigns the inherited SendOutputTo; none of them checks
   ''' NoPrinterDefault, NoPrinterOther or the e-mail capability flags.
   ''' </summary>
   Public Sub SendOutputToDocument()
      SendOutputTo = OutputDest_Enum.DEST_Doc
   End Sub

   Public Sub SendOutputToDefaultPrinter()
      SendOutputTo = OutputDest_Enum.DEST_DefaultPr
   End Sub

   Public Sub SendOutputToOtherPrinter()
      SendOutputTo = OutputDest_Enum.DEST_OtherPr
   End Sub

   Public Sub SendOutputToEmail()
      SendOutputTo = OutputDest_Enum.DEST_Email
   End Sub

   ''' <summary>
   ''' Each check is a plain equality test, so at most one of the four is True at a time.
   ''' </summary>
   Public Function IsSendOutputToDocument() As Boolean
      Return (SendOutputTo = OutputDest_Enum.DEST_Doc)
   End Function

   Public Function IsSendOutputToDefaultPrinter() As Boolean
      Return (SendOutputTo = OutputDest_Enum.DEST_DefaultPr)
   End Function

   Public Function IsSendOutputToOtherPrinter() As Boolean
      Return (SendOutputTo = OutputDest_Enum.DEST_OtherPr)
   End Function

   Public Function IsSendOutputToEmail() As Boolean
      Return (SendOutputTo = OutputDest_Enum.DEST_Email)
   End Function

   ''' <summary>
   ''' Clears all Econ* outputs, then, if the selected cell lies on the grid, computes them from the
   ''' grid size, the start cell and the number of labels to print. It returns 0 on success or
   ''' MsgBoxResult.Ignore after a runtime error; in that case a message is appended to sError and
   ''' the outputs may be only partly set.
   ''' </summary>
   Public Function SetEconomizeValues(Optional ByRef sError As String = Nothing) As Int32
      Const cProcName As String = "SetEconomizeValues"

      Dim nReturn As Int32

      Dim sMyName As String = ""
      Dim nErrNo As Int32
      Dim sErrDesc As String = ""

      Dim nEconFlagTarget As Int32
      Dim nEconFlagStart As Int32
      Dim nEconFlagsBefore As Int32
      Dim nEconFlagsAfter As Int32
      Dim nEconFlagsTotal As Int32

      Dim sEconFlagsBefore As String = ""

      On Error GoTo ErrHandler

      sMyName = cProcName

      ' Reset first, so a call that exits early or takes no branch leaves no results from an
      ' earlier call.
      IsEconFirst = False
      IsEconLast = False
      IsEconBefore = False
      IsEconAfter = False

      EconFlagsFirst = ""
      EconFlagsLast = ""
      EconInsertBlanks = 0

      ' This test also catches a zero or negative grid size, since no index can be both at least 0
      ' and below such a count.
      If (SelectedColumn < 0) OrElse (SelectedRow < 0) OrElse
         (SelectedColumn >= DocNumberOfColumns) OrElse
         (SelectedRow >= DocNumberOfRows) Then
         'If the selected values are not valid, then don't try to do anything.
         GoTo CleanExit
      End If


      ' Both grid sizes are already known to be at least 1 after the check above; the cell counts
      ' are what this test adds.
      If CanEconLabels AndAlso
         UseEconomize AndAlso
         (DocNumberOfColumns >= 1) AndAlso
         (DocNumberOfRows >= 1) AndAlso
         (DocCellsAcross >= 1) AndAlso
         (DocCellsDown >= 1) Then

         nEconFlagsTotal = 0

         ' Labels to print are CopyCount alone for a quick run, the inclusive range times copies
         ' for a selected range (RangeStart 5 to RangeEnd 9 with 2 copies gives 10), or every
         ' contact times copies.
         If IsQuick Then
            nEconFlagsTotal = CopyCount
         ElseIf RangeIsSelect Then
            nEconFlagsTotal = ((RangeEnd - RangeStart) + 1) * CopyCount
         Else
            nEconFlagsTotal = TotalContactCount * CopyCount
         End If

         ' A zero or negative total leaves every output cleared, including EconInsertBlanks.
         If nEconFlagsTotal > 0 Then

            'Calculate the number of labels before the selection container at the start of the list.
            nEconFlagStart = (SelectedRow * DocNumberOfColumns) + SelectedColumn + 1
            ' nEconFlagStart is the 1-based page position of the selected cell, counted along
            ' rows; for 3 columns, row 2 and column 1 it is 2*3+1+1 = 8, and with 5 labels the run
            ' ends at 12.
            nEconFlagTarget = nEconFlagStart + nEconFlagsTotal - 1

            ' Despite its name this holds the labels per page, rows times columns, and serves as
            ' the page size below.
            nEconFlagsBefore = DocNumberOfRows * DocNumberOfColumns

            'If the end goes over the page...
            If nEconFlagTarget > nEconFlagsBefore Then
               'Calculate the flags on the last page.
               nEconFlagsAfter = nEconFlagTarget Mod nEconFlagsBefore

               ' The remainder gives the labels on the last page, and an exact multiple means the
               ' last page is full. For 30 per page, start 8 and 30 labels, the end is 37, which
               ' leaves 7 on the last page and caps the first page at position 30.
               If nEconFlagsAfter = 0 Then
                  nEconFlagsAfter = nEconFlagsBefore
               End If

               nEconFlagTarget = nEconFlagsBefore
            Else
               nEconFlagsAfter = 0
            End If

            ' Header giving the flag grid in table cells; 3 columns of 2 cells across and 10 rows
            ' of 1 cell down give "6,20;".
            sEconFlagsBefore = (DocNumberOfColumns * DocCellsAcross).ToString() & "," & (DocNumberOfRows * DocCellsDown).ToString() & ";"

            ' This default is the count of labels before the start, 7 for a start of 8, and is
            ' kept unless a branch below resets it.
            EconInsertBlanks = nEconFlagStart - 1

            ' When the run fits on one page, flags are built only if it does not fill the page
            ' from first to last label; EconInsertBlanks is then set to 0, because the leading '1'
            ' flags already cover the cells before the start. When the run starts at 1,
            ' EconInsertBlanks is already 0.
            If nEconFlagsAfter = 0 Then
               If nEconFlagStart > 1 Or
                  nEconFlagTarget < nEconFlagsBefore Then
                  EconInsertBlanks = 0
                  EconFlagsFirst = sEconFlagsBefore & myEconFlags(nEconFlagStart, nEconFlagTarget)
                  IsEconFirst = True
                  IsEconBefore = True
               End If
            ElseIf CanEconLabelsAfter Then
               ' The run spans pages and nEconFlagTarget was capped at the page size, so only a
               ' start after position 1 yields first-page flags. EconInsertBlanks keeps start-1
               ' here, and without CanEconLabelsAfter it is the only output.
               If nEconFlagStart > 1 Or
                  nEconFlagTarget < nEconFlagsBefore Then
                  EconFlagsFirst = sEconFlagsBefore & myEconFlags(nEconFlagStart, nEconFlagTarget)
                  IsEconFirst = True
               End If

               ' Last-page flags run from position 1, and a full last page needs none; in the
               ' example the 7 labels give flags for positions 1 to 7.
               If nEconFlagsAfter > 0 AndAlso
                  nEconFlagsAfter < nEconFlagsBefore Then
                  EconFlagsLast = sEconFlagsBefore & myEconFlags(1, nEconFlagsAfter)
                  IsEconLast = True
               End If

               If IsEconFirst Or IsEconLast Then
                  IsEconAfter = True
               End If
            End If

         End If

      Else
         ' Without economize, the selected cell is turned straight into a count of blank labels;
         ' row 2, column 1 on a 3-column sheet gives 7.
         EconInsertBlanks = SelectedRow * DocNumberOfColumns + SelectedColumn
      End If

CleanExit:
      On Error GoTo 0

      Return nReturn
ErrHandler:
      nErrNo = Err.Number
      sErrDesc = Err.Description

      ' Appends rather than replaces, so one sError can collect messages from several calls; the
      ' hex error number follows the description.
      sError &= ", " & Me.ToString & ": " &
            "Unable to set the economize labels values: " & sErrDesc & " (" & Hex(nErrNo) & ")"
      nReturn = MsgBoxResult.Ignore

      Resume CleanExit

   End Function

   ''' <summary>
   ''' Builds one flag character per table cell for a page on which labels lStart to lEnd (1-based)
   ''' are used: '0' for used labels and '1' for the rest. It then widens each label into
   ''' DocCellsAcross by DocCellsDown cells. For 2 columns, 1 row, lStart = lEnd = 2 and 2 by 2
   ''' cells per label, the steps give "10", then "1100", then "11001100".
   ''' </summary>
   Private Function myEconFlags(lStart As Int32, lEnd As Int32) As String
      On Error Resume Next

      'Create string with "1"s and "0"s to create the "Flags".
      Dim sTemp As String = ""
      Dim sFlagsTemp As String
      Dim nLoop As Int32, nCntr As Int32
      Dim nCells As Int32
      Dim lPos As Int32

      ' The three runs add up to the labels per page when 1 <= lStart <= lEnd <= page size; a
      ' count of zero or less adds nothing.
      nCells = lStart - 1
      If nCells > 0 Then sTemp &= New String("1"c, nCells)

      nCells = (lEnd - lStart) + 1
      If nCells > 0 Then sTemp &= New String("0"c, nCells)

      nCells = DocNumberOfColumns * DocNumberOfRows - lEnd
      If nCells > 0 Then sTemp &= New String("1"c, nCells)

      'Pass 1 - Cells Across.
      If DocCellsAcross > 1 Then
         sFlagsTemp = ""
         ' Each label's character is repeated across its horizontal cells; the length test skips
         ' indices past the end of a shorter string.
         For nLoop = 0 To (DocNumberOfColumns * DocNumberOfRows) - 1
            If sTemp.Length > nLoop Then sFlagsTemp &= New String(sTemp.Chars(nLoop), DocCellsAcross)
         Next
      Else
         sFlagsTemp = sTemp
      End If

      'Pass 2 - Cells Down.
      If DocCellsDown > 1 Then
         sTemp = ""
         ' nCells is now the cell count of one widened row; each row's slice is appended
         ' DocCellsDown times, so the string follows the table row by row.
         nCells = DocNumberOfColumns * DocCellsAcross
         For nLoop = 0 To DocNumberOfRows - 1
            lPos = nLoop * nCells
            For nCntr = 1 To DocCellsDown
               If sFlagsTemp.Length >= (lPos + nCells) Then sTemp &= sFlagsTemp.Substring(lPos, nCells)
            Next
         Next
      Else
         sTemp = sFlagsTemp
      End If

      ' When the inputs fit the page, the result has
      ' DocNumberOfColumns*DocCellsAcross*DocNumberOfRows*DocCellsDown characters, matching the
      ' header built in SetEconomizeValues.
      myEconFlags = sTemp

   End Function

End Class
End Namespace
