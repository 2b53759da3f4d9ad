' A Windows Forms control that edits a contact's custom field values. It builds one label and one
' rbComboBoxThin editor for each editable custom field, and offers a cboPanels selector that
' limits which fields appear. SetupFields must run first to create the controls and the panel
' field lists. ShowData then binds a list of CustomItem objects and fills the editors, and edits
' are written back into that same list object on LostFocus/Validating, in bulk by StoreAllValues,
' or by ClearCurrentPanel. Layout in Panel1 waits for the first Paint, then runs again on panel
' change, scroll end and resize, showing one page of rows with a scrollbar when they do not all
' fit.
Namespace QUAVABEX
Partial Public Class apiContactCustomThin

    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ' These class level variables hold data for the object instance
    ' Product specific data item (primary content of class)
    Private mItemObject As List(Of DorvaZa.Contact.CustomItem)

    ' User control methods
    '	SetupFields ' Initializes the layout of controls based on table field names
    '	StoreValue
    '	StoreAllValues ' Stores values based on table names and field names
    '	SizeControls ' Positions controls at Controls' container
    '	ShowData ' Displays values in all controls based on selected primary key value
    ' User control properties
    '	Enabled ' Sets enabled/disabled state for controls
    '	Locked ' Sets locked/unlocked state of controls
    '	DropListBox ' Popup dropdown list used by the field controls
    '	FieldCount ' Returns number of fields for interface

    Private mbEnabled As Boolean = True
    ''' <summary>
    ''' Changing the value only pushes the state to the field editors that exist at that moment. It
    ''' is not applied to this control itself.
    ''' </summary>
    Public Property Enabled() As Boolean
        Get
            Enabled = mbEnabled
        End Get
        Set(value As Boolean)
            On Error Resume Next
            If mbEnabled <> value Then
                mbEnabled = value
                ShowControls()
            End If
        End Set
    End Property
    Private mbLocked As Boolean = False
    ''' <summary>
    ''' Besides being pushed to each editor, this flag decides whether StoreValue, StoreAllValues,
    ''' ClearCurrentPanel and the focus handlers write anything. myRefreshDisplay sets it to True
    ''' while filling the editors and then restores it, so any StoreValue reached during the fill
    ''' stores nothing.
    ''' </summary>
    Public Property Locked() As Boolean
        Get
            Locked = mbLocked
        End Get
        Set(value As Boolean)
            On Error Resume Next
            If mbLocked <> value Then
                mbLocked = value
                ShowControls()
            End If
        End Set
    End Property
    Private mbDisableAutotext As Boolean = False
    ''' <summary>
    ''' The value is applied only to editors that exist when it changes. SetupFields creates new
    ''' editors with DisableAutotext False whatever this holds, so set it again after SetupFields.
    ''' </summary>
    Public Property DisableAutotext() As Boolean
        Get
            DisableAutotext = mbDisableAutotext
        End Get
        Set(value As Boolean)
            On Error Resume Next
            If mbDisableAutotext <> value Then
                mbDisableAutotext = value
                SetAutoText()
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stays False until the first Paint, and SizeControls does nothing until then.
    ''' </summary>
    Private mbShowEventTriggered As Boolean

    Private Const constAllFields As String = "All Fields"
    ''' <summary>
    ''' Separates field IDs in the msPanelFieldIDs strings. Membership tests wrap both sides in it,
    ''' so an ID only matches a whole entry: ";A;AB;" contains ";AB;" but not ";B;".
    ''' </summary>
    Private Const cSep As String = ";" ' Define
    ''' <summary>
    ''' Re-entry guard, so a Resize or selection event raised while SizeControls is running does not
    ''' start a nested layout.
    ''' </summary>
    Private mbSizing As Boolean
    ''' <summary>
    ''' True while SetupFields rebuilds the arrays, so SizeControls, which can be triggered from
    ''' cboPanels events, returns early.
    ''' </summary>
    Private mbSetupFields As Boolean
    Private miFieldCount As Integer
    ''' <summary>
    ''' mlblFields and mcboFields are parallel arrays of length miFieldCount: label i captions
    ''' editor i. Both are Nothing when no field is editable.
    ''' </summary>
    Private mlblFields() As QUAVABEX.CYVEVEXControls.cyvevexLabel
    Private mcboFields() As QUAVABEX.rbComboBoxThin
    Private mlPanelCount As Integer
    ''' <summary>
    ''' Slot 0 holds every editable field ID in CustomFields order. Later slots hold each panel's
    ''' editable IDs in the panel's order, and a cboPanels item's ItemData is its slot number.
    ''' </summary>
    Private msPanelFieldIDs() As String
    Private mDropListBox As ListBox
    ''' <summary>
    ''' Set after the one-time placement of field 0 in SizeControls that precedes measuring row
    ''' heights.
    ''' </summary>
    Private mbFieldHeightFound As Boolean
    ''' <summary>
    ''' Last scroll position laid out, so an EndScroll without movement does not redo layout.
    ''' </summary>
    Private miScroll_LastValue As Integer

    ''' <summary>
    ''' One shared popup list is handed to every editor. SizeControls assigns it again to each
    ''' editor it places.
    ''' </summary>
    Public Property DropListBox() As ListBox
        Get
            DropListBox = mDropListBox
        End Get
        Set(value As ListBox)
            Dim i As Integer

            On Error Resume Next
            mDropListBox = value
            For i = 0 To miFieldCount - 1
                mcboFields(i).DropListBox = mDropListBox
            Next
        End Set
    End Property

    Public ReadOnly Property FieldCount() As Integer
        Get
            FieldCount = miFieldCount
        End Get
    End Property

    ''' <summary>
    ''' Rebuilds everything from scratch. It disposes the old editors and labels, counts editable
    ''' fields, creates a label/editor pair per editable field, then builds cboPanels and
    ''' msPanelFieldIDs. Values are not shown until ShowData is called.
    ''' </summary>
    Public Sub SetupFields(uFields As DorvaZa.FieldList.ContactEditListResult)
        Dim lFieldCount As Integer
        Dim sAllFieldIDs As String = ""
        Dim lFieldsIndex As Integer
        ' This code sets up the control for displaying fields

        On Error Resume Next

        If DesignMode = True Then
            Return
        End If

        ' Raising this before clearing anything keeps SizeControls from touching half-built
        ' arrays.
        mbSetupFields = True

        miFieldCount = 0
        mlPanelCount = 0

        ' Old editors are detached from Panel1 and lose their handlers before disposal, so no
        ' event reaches StoreValue through a disposed editor.
        Panel1.Controls.Clear()
        If mcboFields IsNot Nothing Then
            For Each cbo In mcboFields
                If cbo IsNot Nothing Then
                    RemoveHandler cbo.LostFocus, AddressOf Me.cboField_LostFocus
                    RemoveHandler cbo.Validating, AddressOf Me.cboField_Validating
                    cbo.Dispose()
                End If
            Next
        End If
        If mlblFields IsNot Nothing Then
            For Each lbl In mlblFields
                If lbl IsNot Nothing Then
                    lbl.Dispose()
                End If
            Next
        End If
        mlblFields = Nothing
        mcboFields = Nothing

        VScrollBar1.Visible = False
        cboPanels.Enabled = False
        lblPanels.Enabled = False

        lFieldCount = 0
        ' If uFields or CustomFields is Nothing, the null-conditional comparison yields Nothing,
        ' which If treats as False, so the count stays 0.
        If uFields?.CustomFields?.Count > 0 Then 'there are custom fields
            For Each itm In uFields.CustomFields
                If itm.CanEditValue Then 'this field can be edited
                    lFieldCount += 1
                End If
            Next
        End If
        ' With no editable field, miFieldCount stays 0 and the arrays stay Nothing, so the loops
        ' elsewhere do nothing and the panel selector stays disabled.
        If lFieldCount = 0 Then
            mbSetupFields = False
        Else
            miFieldCount = lFieldCount
            ' ReDim takes an upper bound, so count-1 gives exactly count slots.
            ReDim mlblFields(miFieldCount - 1)
            ReDim mcboFields(miFieldCount - 1)

            sAllFieldIDs = ""
            lFieldsIndex = 0
            ' The second pass uses the same CanEditValue filter as the count, so lFieldsIndex
            ' never exceeds the array bounds.
            For Each itm In uFields.CustomFields
                If itm.CanEditValue Then 'this field can be edited
                    ' Build controls based on template

                    mlblFields(lFieldsIndex) =
                             New QUAVABEX.CYVEVEXControls.cyvevexLabel With
                             {.Name = "lblField" & lFieldsIndex.ToString, .Index = lFieldsIndex}

                    ' Index is set to the array position, matching the label built just above.
                    mcboFields(lFieldsIndex) =
                        New rbComboBoxThin With
                        {.Name = "cboField" & lFieldsIndex.ToString, .Index = lFieldsIndex}
                    ' Set up the control size, color, behavior,...
                    'lblField
                    With mlblFields(lFieldsIndex)
                        .AutoSize = False
                        .BackColor = System.Drawing.Color.Transparent
                        .Cursor = System.Windows.Forms.Cursors.Default
                        .Enabled = True
                        .ForeColor = System.Drawing.SystemColors.ControlText
                        .Location = New System.Drawing.Point(0, 0)
                        .RightToLeft = System.Windows.Forms.RightToLeft.No
                        .Size = New System.Drawing.Size(14, 17)
                        .TabIndex = 2
                        .Text = "c"
                        .UseMnemonic = False
                        .Visible = True

                    End With
                    'cboField
                    With mcboFields(lFieldsIndex)
                        .AutoSize = False
                        .BackColor = System.Drawing.SystemColors.Window
                        .CanEdit = False
                        .DefaultValue = ""
                        .DisableAutotext = False
                        .DropListBox = mDropListBox
                        .Enabled = True
                        .FieldID = ""
                        .FieldKey = ""
                        .FieldTextFormat = DorvaZa.Constants.Custom.FieldText_Enum.AsTyped
                        .FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
                        .Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                        .IsNonUSPhoneNumber = False
                        .IsPhoneNumber = False
                        .Location = New System.Drawing.Point(0, 99)
                        .Margin = New System.Windows.Forms.Padding(0)
                        .MinimumSize = New System.Drawing.Size(10, 0)
                        .Padding = New System.Windows.Forms.Padding(1)
                        .SelLength = 0
                        .SelStart = 0
                        .SelText = ""
                        .Size = New System.Drawing.Size(50, 21)
                        .TabIndex = 3
                        .Visible = True

                    End With

                    AddHandler mcboFields(lFieldsIndex).LostFocus, AddressOf Me.cboField_LostFocus
                    AddHandler mcboFields(lFieldsIndex).Validating, AddressOf Me.cboField_Validating

                    ' The IDs gathered here become panel slot 0. Their order decides the row order
                    ' under "<All Fields>".
                    With itm
                        If sAllFieldIDs.Length > 0 Then
                            sAllFieldIDs &= cSep & .FieldID
                        Else
                            sAllFieldIDs = .FieldID
                        End If

                        mlblFields(lFieldsIndex).Text = .FieldName

                        mcboFields(lFieldsIndex).ClearList()
                        mcboFields(lFieldsIndex).FieldID = .FieldID

                        mcboFields(lFieldsIndex).FieldKey = ""

                        ' The first matching type flag wins. A field with no flag set is edited as
                        ' text.
                        If .IsFieldBool Then
                            mcboFields(lFieldsIndex).FieldType = DorvaZa.Constants.Custom.FieldType_Enum.BooleanValue
                        ElseIf .IsFieldCurrency Then
                            mcboFields(lFieldsIndex).FieldType = DorvaZa.Constants.Custom.FieldType_Enum.CurrencyValue
                        ElseIf .IsFieldDate Then
                            mcboFields(lFieldsIndex).FieldType = DorvaZa.Constants.Custom.FieldType_Enum.DateValue
                        ElseIf .IsFieldDateTime Then
                            mcboFields(lFieldsIndex).FieldType = DorvaZa.Constants.Custom.FieldType_Enum.DateTimeValue
                        ElseIf .IsFieldFloat Then
                            mcboFields(lFieldsIndex).FieldType = DorvaZa.Constants.Custom.FieldType_Enum.FloatValue
                        ElseIf .IsFieldInt Then
                            mcboFields(lFieldsIndex).FieldType = DorvaZa.Constants.Custom.FieldType_Enum.IntValue
                        ElseIf .IsFieldPosInt Then
                            mcboFields(lFieldsIndex).FieldType = DorvaZa.Constants.Custom.FieldType_Enum.PosIntValue
                        ElseIf .IsFieldTime Then
                            mcboFields(lFieldsIndex).FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TimeValue
                        Else
                            mcboFields(lFieldsIndex).FieldType = DorvaZa.Constants.Custom.FieldType_Enum.TextValue
                        End If

                        ' TextFormat is cast directly to the enum, so its numeric value must line
                        ' up with FieldText_Enum.
                        mcboFields(lFieldsIndex).FieldTextFormat = CType(.TextFormat, DorvaZa.Constants.Custom.FieldText_Enum)

                        mcboFields(lFieldsIndex).IsPhoneNumber = False
                        mcboFields(lFieldsIndex).CanEdit = True

                        ' A field with no Dropdowns collection gets an empty list, because the
                        ' null-conditional count skips the loop.
                        If (.Dropdowns?.Count > 0) Then
                            For Each ddItm In .Dropdowns
                                mcboFields(lFieldsIndex).AddListItem(ddItm.ListValue, ddItm.Description)
                            Next
                        End If
                    End With

                    lFieldsIndex += 1
                End If
            Next

            ' Add entry to show all fields

            cboPanels.Items.Clear()
            ' The all-fields entry carries ItemData 0, pointing at msPanelFieldIDs(0).
            cboPanels.Items.Add(New AccListBoxItem("<All Fields>", 0))

            If uFields.Panels?.Count > 0 Then
                ' ReDim(Count) gives Count+1 slots: slot 0 plus one per panel. Panels left empty
                ' by the filter below are skipped. For example, with three panels where the second
                ' has no editable field, slots 0 to 2 are filled, slot 3 stays unused and
                ' mlPanelCount ends at 3.
                ReDim msPanelFieldIDs(uFields.Panels.Count)
                msPanelFieldIDs(0) = sAllFieldIDs
                mlPanelCount = 1
                For Each pnl In uFields.Panels
                    Dim sFieldIDs As String = ""

                    For Each fld In pnl.FieldIDs
                        ' Only panel fields that are also editable are kept, so every ID in a
                        ' panel slot has an editor.
                        If (cSep & msPanelFieldIDs(0) & cSep).Contains(cSep & fld & cSep) Then
                            If sFieldIDs.Length > 0 Then
                                sFieldIDs &= cSep & fld
                            Else
                                sFieldIDs = fld
                            End If
                        End If
                    Next

                    If sFieldIDs.Length > 0 Then
                        cboPanels.Items.Add(New AccListBoxItem(pnl.PanelName, mlPanelCount))
                        msPanelFieldIDs(mlPanelCount) = sFieldIDs
                        mlPanelCount += 1
                    End If
                Next
            Else
                ReDim msPanelFieldIDs(0)
                msPanelFieldIDs(0) = sAllFieldIDs
                mlPanelCount = 1
            End If

            ' After Items.Clear the index is -1, so this raises SelectedIndexChanged. SizeControls
            ' returns at once because mbSetupFields is still True, and layout waits for the first
            ' paint, ShowData with positioning, a scroll or a resize.
            cboPanels.SelectedIndex = 0

            ' The selector is enabled only when at least one panel survived the filter besides
            ' "<All Fields>".
            If cboPanels.Items.Count > 1 Then
                cboPanels.Enabled = True
                lblPanels.Enabled = True
            Else
                cboPanels.Enabled = False
                lblPanels.Enabled = False
            End If

            mbSetupFields = False

        End If

    End Sub
    ''' <summary>
    ''' LostFocus and Validating both store the value. The second call finds the item through
    ''' FieldKey and simply writes it again.
    ''' </summary>
    Private Sub cboField_LostFocus(sender As Object, e As EventArgs)
        Dim cbo As rbComboBoxThin

        ' Add on lost focus event to store the value as the user enters the value.

        On Error Resume Next

        If mbLocked = False Then
            cbo = DirectCast(sender, rbComboBoxThin)
            StoreValue(cbo)
        End If

    End Sub

    Private Sub cboField_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs)
        Dim cbo As rbComboBoxThin

        ' Store the value as the user enters the value.

        On Error Resume Next

        If mbLocked = False Then
            cbo = DirectCast(sender, rbComboBoxThin)
            StoreValue(cbo)
        End If

    End Sub
    ''' <summary>
    ''' Formats the editor text by its field type, shows the formatted text, then updates the bound
    ''' item or appends one. If no list is bound (before ShowData or after ClearData), the Find or
    ''' Add throws and the exception is discarded, so nothing is stored.
    ''' </summary>
    Private Sub StoreValue(cbo As rbComboBoxThin)
        Try
            If Not mbLocked AndAlso cbo.CanEdit = True Then
                Dim sFieldLogicKey As String
                Dim sFieldName As String
                Dim sValue As String

                sFieldName = cbo.FieldID
                sFieldLogicKey = cbo.FieldKey
                sValue = cbo.Text.Trim
                Dim uFF As New AccCustomFormatValue

                uFF.FieldType = cbo.FieldType
                ' The round trip through AccCustomFormatValue produces the text used both for a
                ' new item and for the editor display.
                uFF.FieldValueFormatted = sValue

                Dim uValue As New DorvaZa.Contact.CustomItem
                uValue.FieldID = sFieldName
                uValue.TypedValue = uFF.FieldValueFormatted

                cbo.Text = uValue.TypedValue

                Dim uData As DorvaZa.Contact.CustomItem = Nothing
                ' An empty FieldKey means myRefreshDisplay found no item for this field, so no
                ' lookup is made and a new item is appended below.
                If sFieldLogicKey.Length > 0 Then
                    uData = mItemObject.Find(Function(p) p.FieldID = sFieldLogicKey)
                End If

                ' When no item exists, a new one is added and FieldKey is set, so later calls
                ' update it instead of adding duplicates. Unlike StoreAllValues, this path appends
                ' even an empty value.
                If Not uData Is Nothing Then
                    uData.TypedValue = sValue
                Else
                    mItemObject.Add(uValue)
                    cbo.FieldKey = sFieldName
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Walks every editor, not just the visible panel, and writes trimmed text into the bound list.
    ''' A blank value for a field with no item is skipped, so empty fields create no entries. Values
    ''' are stored unformatted here.
    ''' </summary>
    Public Sub StoreAllValues()
        Dim i As Integer
        Dim uData As DorvaZa.Contact.CustomItem
        Dim uValue As DorvaZa.Contact.CustomItem
        Dim sValue As String

        Try
            If mbLocked = False Then
                For i = 0 To miFieldCount - 1
                    If mcboFields(i).CanEdit = True Then
                        Dim sFieldLogicKey As String
                        sFieldLogicKey = mcboFields(i).FieldKey
                        sValue = mcboFields(i).Text.Trim
                        uData = Nothing
                        If sFieldLogicKey.Length > 0 Then
                            uData = mItemObject.Find(Function(p) p.FieldID = sFieldLogicKey)
                        End If
                        If Not uData Is Nothing Then
                            uData.TypedValue = sValue
                        ElseIf sValue.Length > 0 Then
                            uValue = New DorvaZa.Contact.CustomItem
                            uValue.FieldID = mcboFields(i).FieldID
                            uValue.TypedValue = sValue
                            mItemObject.Add(uValue)
                            mcboFields(i).FieldKey = mcboFields(i).FieldID
                        End If
                    End If
                Next i
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' A new panel is laid out from its first row.
    ''' </summary>
    Private Sub cboPanels_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboPanels.SelectedIndexChanged
        On Error Resume Next

        SizeControls()

    End Sub

    Private Sub SetAutoText()

        On Error Resume Next

        For i As Integer = 0 To miFieldCount - 1
            mcboFields(i).DisableAutotext = mbDisableAutotext
        Next i

    End Sub
    ''' <summary>
    ''' Applies both the Enabled and Locked flags, so either setter refreshes both on the editors.
    ''' </summary>
    Private Sub ShowControls()

        On Error Resume Next

        For i As Integer = 0 To miFieldCount - 1
            mcboFields(i).Enabled = mbEnabled
            mcboFields(i).Locked = mbLocked
        Next

    End Sub
    ''' <summary>
    ''' Lays out one page of the selected panel's rows in Panel1, starting at row iStartingIndex,
    ''' and sets up the scrollbar. Each row is a label above an editor, spanning the panel width.
    ''' </summary>
    Private Sub SizeControls(Optional ByVal iStartingIndex As Integer = 0)
        Dim lStartIndex As Integer
        Dim lEndIndex As Integer
        Dim ti As Integer
        Dim lTop As Integer
        Dim sFieldID As String = ""
        Dim sAllFieldIDs As String = ""
        Dim sFieldIDs_Array() As String = Nothing
        Dim lFieldIDs_Count As Integer
        Dim uSelItem As AccListBoxItem
        Dim bIsVisible As Boolean
        Dim lPanelWidth As Integer
        Dim lLabelHeight As Integer
        Dim lFieldHeight As Integer
        Dim lControlStep As Integer
        Dim lControlsPerPage As Integer
        Dim lControlsVisible As Integer
        Dim lControlCounter As Integer
        Dim lPanelIndex As Integer
        ' Sets field sizes and positions them based on the Panel's width.

        On Error Resume Next

        '   Do not draw or size if setting up fields.
        If Me.DesignMode = True Then
            Return
        End If
        ' Nothing is laid out before the first Paint, so resizes during form construction are
        ' ignored.
        If Not mbShowEventTriggered Then
            Return
        End If
        If mbSetupFields = True Then
            Return
        End If
        If mbSizing = True Then
            Return
        End If
        ' Guards against the Nothing arrays left when no field is editable.
        If miFieldCount <= 0 Then
            Return
        End If
        mbSizing = True

        ' SuspendLayout and ResumeLayout are both conditioned on the same captured visibility, so
        ' they stay paired for this call.
        bIsVisible = Me.Visible
        If bIsVisible = True Then
            Panel1.SuspendLayout()
        End If
        Panel1.Controls.Clear()
        lPanelIndex = 0
        ' Resolves the selected panel's slot from ItemData, falling back to slot 0 (all fields)
        ' when there is one item or the selection is out of range. GetCurrentPanel and
        ' ClearCurrentPanel use the same logic.
        If cboPanels.Items.Count > 1 Then
            ti = cboPanels.SelectedIndex
            If ti >= 0 AndAlso ti < cboPanels.Items.Count Then
                uSelItem = DirectCast(cboPanels.SelectedItem, AccListBoxItem)
                ti = uSelItem.ItemData
                If (ti >= 0 AndAlso ti < mlPanelCount) Then
                    lPanelIndex = ti
                End If
            End If
        End If
        sAllFieldIDs = msPanelFieldIDs(lPanelIndex)
        sFieldIDs_Array = Split(sAllFieldIDs, cSep)
        lFieldIDs_Count = UBound(sFieldIDs_Array) + 1

        ' Done once: field 0's label and editor are added to Panel1 and drawn, then removed,
        ' before the row heights below are read from them.
        If mbFieldHeightFound = False Then
            Panel1.ResumeLayout()
            mbFieldHeightFound = True
            'Draw control in proper place
            mlblFields(0).Location = New System.Drawing.Point(0, 0)
            mcboFields(0).Location = New System.Drawing.Point(0, 0)

            Panel1.Controls.Add(mlblFields(0))
            Panel1.Controls.Add(mcboFields(0))

            Panel1.Refresh()

            Panel1.Controls.Clear()
            Panel1.SuspendLayout()
        End If

        lPanelWidth = Panel1.Width

        ' Row height comes from field 0 plus padding. For example, an editor of 21 and a label of
        ' 17 give 25 + 19 = 44 per row. A 200-pixel panel with zero margins then fits 200 \ 44 = 4
        ' rows.
        lFieldHeight = mcboFields(0).Height + 4
        lLabelHeight = mlblFields(0).Height + 2

        lControlStep = lLabelHeight + lFieldHeight

        lControlsPerPage = (Panel1.Height - Panel1.Margin.Top - Panel1.Margin.Bottom) \ lControlStep
        ' At least one row is shown even when the panel is shorter than a row.
        If lControlsPerPage <= 0 Then
            lControlsPerPage = 1
        End If
        If iStartingIndex < 0 Then
            iStartingIndex = 0
        End If

        lStartIndex = iStartingIndex
        lEndIndex = iStartingIndex + lControlsPerPage - 1
        ' The window is pulled back so it never runs past the last row. With 10 fields, 4 per page
        ' and a start of 8, the end becomes 9 and the start becomes 6, showing rows 6 to 9.
        If lEndIndex > lFieldIDs_Count - 1 Then
            lEndIndex = lFieldIDs_Count - 1
            lStartIndex = lEndIndex - lControlsPerPage + 1
            If lStartIndex < 0 Then
                lStartIndex = 0
            End If
        End If

        lControlsVisible = lEndIndex - lStartIndex + 1
        lControlCounter = 0

        ' For each editor in array order, the inner loop looks for its ID among the visible rows.
        ' Row x goes at (x - start) * step, and the loop exits once every visible row has been
        ' placed.
        For ti = 0 To miFieldCount - 1
            sFieldID = mcboFields(ti).FieldID
            For x As Integer = lStartIndex To lEndIndex
                If sFieldID = sFieldIDs_Array(x) Then
                    lControlCounter += 1
                    lTop = (x - lStartIndex) * lControlStep
                    'Draw control in proper place
                    mlblFields(ti).Location = New System.Drawing.Point(0, lTop)
                    mlblFields(ti).Width = lPanelWidth

                    mcboFields(ti).Location = New System.Drawing.Point(0, lTop + lLabelHeight)
                    mcboFields(ti).Width = lPanelWidth
                    mcboFields(ti).DropListBox = mDropListBox

                    ' lTop is reused as a tab index of 2 * (x - start): label 0/editor 1 for the
                    ' first visible row, then 2/3, so tabbing follows the rows. For x = 7 and
                    ' start 6, the label gets 2 and the editor gets 3.
                    lTop = x + x - lStartIndex - lStartIndex

                    mlblFields(ti).TabIndex = lTop
                    mcboFields(ti).TabIndex = lTop + 1

                    Panel1.Controls.Add(mlblFields(ti))
                    Panel1.Controls.Add(mcboFields(ti))

                End If
            Next x
            If lControlCounter = lControlsVisible Then
                Exit For
            End If
        Next ti

        ' Maximum is the last row and LargeChange is one page. WinForms lets the user reach at
        ' most Maximum - LargeChange + 1, which for 10 rows and 4 per page is 6, the last valid
        ' start.
        If lFieldIDs_Count > lControlsPerPage Then
            VScrollBar1.Minimum = 0
            VScrollBar1.Maximum = lFieldIDs_Count - 1
            VScrollBar1.SmallChange = 1
            VScrollBar1.LargeChange = lControlsPerPage
            VScrollBar1.Value = lStartIndex
            ' Kept in step with the scrollbar so the Scroll handler does not lay out the same page
            ' again.
            miScroll_LastValue = lStartIndex
            VScrollBar1.Visible = True
        Else
            VScrollBar1.Visible = False
        End If

        If bIsVisible = True Then
            Panel1.ResumeLayout()
        End If

        mbSizing = False
    End Sub
    ''' <summary>
    ''' Only the first paint does anything, through the flag in myUserControlShow.
    ''' </summary>
    Private Sub rbContactCustomThin2_Paint(eventSender As Object, eventArgs As PaintEventArgs) Handles MyBase.Paint

        On Error Resume Next

        myUserControlShow()

    End Sub
    Private Sub myUserControlShow()
        On Error Resume Next
        '   Set flag, so that when control is initialized SizeControls executes
        If Not mbShowEventTriggered Then
            ' The flag is set before calling SizeControls, which would otherwise return without
            ' laying out.
            mbShowEventTriggered = True

            '   Calls routine to position controls
            SizeControls()

        End If

    End Sub
    Public Sub ClearData()
        On Error Resume Next

        ' After this, StoreValue and StoreAllValues store nothing, and ShowData must run again
        ' before refreshing.
        mItemObject = Nothing
    End Sub
    ''' <summary>
    ''' Binds the caller's list object, so later edits change that same list. Locked is set from
    ''' bReadOnly before filling. Returns myRefreshDisplay's result (0 on success), or -610 when an
    ''' error is raised here.
    ''' </summary>
    Public Function ShowData(ByRef ItemObject As List(Of DorvaZa.Contact.CustomItem),
                             Optional ByVal bPositionControls As Boolean = True,
                             Optional bReadOnly As Boolean = False) As Integer

        On Error GoTo ThrowErr

        mItemObject = ItemObject

        Locked = bReadOnly

        ShowData = myRefreshDisplay(bPositionControls)

ExitHere:
        On Error Resume Next
        Exit Function

ThrowErr:
        ShowData = -610
        Resume ExitHere
    End Function

    ''' <summary>
    ''' Sets each editor's text from the item whose FieldID matches, or blanks it. Returns 0 when
    ''' all succeed and -611 on an exception, including when no list is bound.
    ''' </summary>
    Private Function myRefreshDisplay(ByVal bPositionControls As Boolean) As Integer
        Dim bReadOnly As Boolean
        Dim i As Integer
        Dim uData As DorvaZa.Contact.CustomItem

        Try

            bReadOnly = Locked

            Locked = True
            For i = 0 To miFieldCount - 1
                Dim sFieldLogicKey = mcboFields(i).FieldID

                uData = mItemObject.Find(Function(p) p.FieldID = sFieldLogicKey)
                If Not uData Is Nothing Then
                    mcboFields(i).Text _
                        = uData.TypedValue
                    ' FieldKey records that an item exists, so StoreValue updates it in place.
                    ' Clearing it for missing items makes the first store append one.
                    mcboFields(i).FieldKey = sFieldLogicKey
                Else
                    mcboFields(i).Text = ""
                    mcboFields(i).FieldKey = ""
                End If
            Next

            Locked = bReadOnly

            ' positions the controls
            If bPositionControls = True Then
                ' Callers that show data before the control is painted pass False or rely on the
                ' first Paint, since SizeControls returns until then.
                SizeControls()
            End If

        Catch ex As Exception
            myRefreshDisplay = -611
        End Try
    End Function


    ''' <summary>
    ''' Fills parallel arrays with the selected panel's labels and editor texts in the panel's row
    ''' order, and sets iFieldCount to their length. sPanelName stays empty when only "&lt;All
    ''' Fields&gt;" exists. Returns 0 on success and -643 on error.
    ''' </summary>
    Public Function GetCurrentPanel(ByRef sPanelName As String, _
                                    ByRef iFieldCount As Integer, _
                                    ByRef sFieldNames() As String, _
                                    ByRef sFieldValues() As String) As Integer

        On Error GoTo ThrowErr

        Dim i As Integer
        Dim ti As Integer
        Dim sFieldIDs As String = ""
        Dim sFieldIDs_Array() As String = Nothing
        Dim sFieldID As String = ""
        Dim x As Integer
        Dim uSelItem As AccListBoxItem
        Dim lPanelIndex As Integer
        Dim sValue As String
        Dim sLabel As String = ""


        iFieldCount = 0
        sPanelName = ""
        If cboPanels.Items.Count > 1 Then
            sPanelName = cboPanels.Text
        End If

        lPanelIndex = 0
        If cboPanels.Items.Count > 1 Then
            ti = cboPanels.SelectedIndex
            If ti >= 0 AndAlso ti < cboPanels.Items.Count Then
                uSelItem = DirectCast(cboPanels.SelectedItem, AccListBoxItem)
                ti = uSelItem.ItemData
                If (ti >= 0 AndAlso ti < mlPanelCount) Then
                    lPanelIndex = ti
                End If
            End If
        End If

        sFieldIDs = msPanelFieldIDs(lPanelIndex)
        sFieldIDs_Array = Split(sFieldIDs, cSep)
        iFieldCount = UBound(sFieldIDs_Array) + 1
        ReDim sFieldNames(iFieldCount - 1)
        ReDim sFieldValues(iFieldCount - 1)

        i = 0
        For ti = 0 To miFieldCount - 1
            sFieldID = mcboFields(ti).FieldID
            ' Contains here is a loose pre-check. The exact match is the comparison against each
            ' array entry below.
            If sFieldIDs.Contains(sFieldID) = True Then
                For x = 0 To iFieldCount - 1
                    If sFieldID = sFieldIDs_Array(x) Then
                        sLabel = mlblFields(ti).Text

                        ' Doubled ampersands in the caption are reduced to single ones in the
                        ' returned name.
                        sFieldNames(x) =
                            sLabel.Replace("&&", "&")

                        sValue = mcboFields(ti).Text
                        sFieldValues(x) = sValue
                        i += 1
                        Exit For
                    End If
                Next
                ' Stops scanning editors once every slot of the output arrays has been filled.
                If i = iFieldCount Then
                    Exit For
                End If
            End If
        Next

ExitHere:
        On Error Resume Next
        Exit Function

ThrowErr:
        GetCurrentPanel = -643
        Resume ExitHere

    End Function

    ''' <summary>
    ''' Blanks every editor in the selected panel and stores each blank through StoreValue. Existing
    ''' items get an empty value, and editors with no item get a new empty item appended. Returns 0
    ''' without changes when locked, and -643 on error.
    ''' </summary>
    Public Function ClearCurrentPanel() As Integer

        On Error GoTo ThrowErr

        Dim i As Integer
        Dim ti As Integer
        Dim sFieldIDs As String = ""
        Dim uSelItem As AccListBoxItem
        Dim lPanelIndex As Integer

        If mbLocked = True Then
            Exit Function
        End If

        lPanelIndex = 0
        If cboPanels.Items.Count > 1 Then
            ti = cboPanels.SelectedIndex
            If ti >= 0 AndAlso ti < cboPanels.Items.Count Then
                uSelItem = DirectCast(cboPanels.SelectedItem, AccListBoxItem)
                ti = uSelItem.ItemData
                If (ti >= 0 AndAlso ti < mlPanelCount) Then
                    lPanelIndex = ti
                End If
            End If
        End If

        sFieldIDs = msPanelFieldIDs(lPanelIndex)

        For i = 0 To miFieldCount - 1
            ' Separator wrapping makes this an exact ID match against the panel's list.
            If (cSep & sFieldIDs & cSep).Contains(cSep & mcboFields(i).FieldID & cSep) = True Then
                mcboFields(i).Text = ""
                StoreValue(mcboFields(i))
            End If
        Next

ExitHere:
        On Error Resume Next
        Exit Function

ThrowErr:
        ClearCurrentPanel = -643
        Resume ExitHere

    End Function


    ''' <summary>
    ''' Relayout happens only when scrolling finishes at a new position, and it starts the page at
    ''' that value.
    ''' </summary>
    Private Sub VScrollBar1_Scroll(sender As Object, _
                                  e As ScrollEventArgs) Handles VScrollBar1.Scroll
        If e.Type = ScrollEventType.EndScroll Then
            If miScroll_LastValue <> VScrollBar1.Value Then
                miScroll_LastValue = VScrollBar1.Value
                SizeControls(VScrollBar1.Value)
            End If
        End If
    End Sub
    ''' <summary>
    ''' The current scroll position is kept as the start row, and SizeControls clamps it when the
    ''' new size fits more rows.
    ''' </summary>
    Private Sub apiContactCustomThin_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        SizeControls(VScrollBar1.Value)
    End Sub

End Class
End Namespace
