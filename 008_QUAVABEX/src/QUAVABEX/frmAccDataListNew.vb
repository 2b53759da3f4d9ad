' A dialog that lets a user edit a list of strings as one line per item in a text box, optionally
' inserting a chosen field string at the caret, and then reports whether the list changed. Callers
' run SetupForm first to load the list, the caption and the optional insert fields, then show the
' form. After the form hides itself, they read IsSave and NewDataList, or ErrorDescription when
' SetupForm returned nonzero.
Option Explicit On
Option Strict On

Imports System.Environment

Namespace QUAVABEX
Public Class frmAccDataListNew

    ''' <summary>
    ''' Set only when SetupForm fails; it holds the error text and a hex error number.
    ''' </summary>
    Private msErrorDescription As String
    ''' <summary>
    ''' True only after cmdSave_Click finds the edited list differs from the one loaded; Cancel and
    ''' each new save attempt clear it first.
    ''' </summary>
    Private mbIsSave As Boolean
    ''' <summary>
    ''' Built by SetupForm and replaced by cmdSave_Click only when the edits differ, so it must
    ''' exist before Save is pressed.
    ''' </summary>
    Private mDataList As List(Of String)

    ' ***************************************************************
    ' Name:         cmdCancel_Click
    ' Abstract:     Cancel edit
    '               
    ' Parameters:   Standard
    ' ***************************************************************
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Closing without saving leaves mDataList as loaded and marks the result as not saved.
        On Error Resume Next
        Me.panelFields.Visible = False
        Me.mbIsSave = False
        Me.Hide()

    End Sub



    ' ***************************************************************
    ' Name:         cmdFieldCancel_Click
    ' Abstract:     Hide the panel
    '               
    ' Parameters:   Standard
    ' ***************************************************************
    Private Sub cmdFieldCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFieldCancel.Click

        On Error Resume Next
        Me.panelFields.Visible = False
        Me.txtDataList.Focus()

    End Sub

    ' ***************************************************************
    ' Name:         cmdFieldInsert_Click
    ' Abstract:     Insert the selected field 
    '               
    ' Parameters:   Standard
    ' ***************************************************************
    Private Sub cmdFieldInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFieldInsert.Click
        On Error Resume Next
        Dim sNewText As String = ""
        Dim sInsertText As String = ""
        Dim sFirstHalf As String = ""
        Dim sLastHalf As String = ""
        Dim lPosition As Integer = 0

        sInsertText = Me.lstInsertFields.Text.Trim

        ' A blank or unselected field leaves the text untouched, but the panel still closes below.
        If sInsertText.Length > 0 Then
            lPosition = Me.txtDataList.SelectionStart
            sNewText = Me.txtDataList.Text
            ' Splits the text at the caret; for example "abc" with the caret at 1 and field "X"
            ' gives "aXbc".
            If lPosition > 0 Then
                sFirstHalf = sNewText.Substring(0, lPosition)
                sLastHalf = sNewText.Substring(lPosition)
            Else
                sFirstHalf = ""
                sLastHalf = sNewText
            End If
            Me.txtDataList.Text = sFirstHalf + sInsertText + sLastHalf
            ' Assigning Text resets the caret, so it is put back at the original position, just
            ' before the inserted field.
            Me.txtDataList.SelectionStart = lPosition
        End If

        Me.panelFields.Visible = False
        Me.txtDataList.Focus()

    End Sub

    ' ***************************************************************
    ' Name:         cmdSave_Click
    ' Abstract:     Save edits
    '               
    ' Parameters:   Standard
    ' ***************************************************************
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        On Error Resume Next
        ' Cleared first so a save with no real change reports False even if an earlier save
        ' reported True.
        Me.mbIsSave = False

        Me.panelFields.Visible = False
        Dim tmpList As List(Of String) = New List(Of String)
        ' Tabs are removed and the text is split on the environment newline; for example "a"
        ' NewLine NewLine " b " gives the items "a" and "b" once the blank line is dropped.
        Dim txtList() As String = Split(Me.txtDataList.Text.Replace(vbTab, ""), NewLine)
        Dim txtCount As Integer = txtList.GetUpperBound(0)
        Dim i As Integer
        Dim sItem As String = ""
        For i = 0 To txtCount
            sItem = txtList(i).Trim
            If sItem.Length > 0 Then
                tmpList.Add(sItem)
            End If
        Next

        ' A count difference is a change by itself; with equal counts each item is compared in
        ' order, and two empty lists are treated as unchanged.
        If Me.mDataList.Count <> tmpList.Count Then
            Me.mDataList = tmpList
            Me.mbIsSave = True
        ElseIf Me.mDataList.Count > 0 Then
            For i = 0 To Me.mDataList.Count - 1
                If Me.mDataList(i) <> tmpList(i) Then
                    ' The whole edited list replaces the stored one at the first differing item.
                    Me.mDataList = tmpList
                    Me.mbIsSave = True
                    Exit For
                End If
            Next
        End If

        ' Hide the form after OK'ing the update
        Me.Hide()

    End Sub

    ' ***************************************************************
    ' Name:         SetupForm
    ' Abstract:     Set up the form
    '               
    ' Parameters:   Standard
    ' ***************************************************************
    Public Function SetupForm(ByVal sCaption As String, _
                              ByVal DataList As List(Of String), _
                              Optional InsertFields As List(Of String) = Nothing) As Integer
        ' Any error jumps to SetupError, which records the message and makes the function return
        ' nonzero.
        On Error GoTo SetupError

        Dim hResult As Integer = 0
        Dim sDescription As String = ""
        Me.mbIsSave = False

        Me.Icon = My.Resources.ico101

        ' A blank caption keeps the form's existing title.
        If Not String.IsNullOrWhiteSpace(sCaption) Then
            Me.Text = sCaption.Trim
        End If

        Dim dataText As String = ""
        Me.mDataList = New List(Of String)
        If Not DataList Is Nothing Then
            If DataList.Count > 0 Then
                ' Blank entries are skipped and the rest are trimmed, so mDataList and the text
                ' box hold the same items, each text line ending with a newline.
                For Each d In DataList
                    If Not String.IsNullOrWhiteSpace(d) Then
                        d = d.Trim
                        Me.mDataList.Add(d)
                        dataText += d + NewLine
                    End If
                Next
            End If
        End If
        Me.txtDataList.Text = dataText

        ' The list box is cleared and refilled only when fields are given; the show-fields button
        ' is made visible only when at least one non-blank field remains, and its visibility is
        ' otherwise left unchanged.
        If Not InsertFields Is Nothing Then
            If InsertFields.Count > 0 Then
                With Me.lstInsertFields
                    .Items.Clear()
                    For Each f In InsertFields
                        If Not String.IsNullOrWhiteSpace(f) Then
                            f = f.Trim
                            .Items.Add(f)
                        End If
                    Next
                    If .Items.Count > 0 Then
                        .SelectedIndex = 0
                        Me.cmdShowInsertField.Visible = True
                    End If
                End With
            End If
        End If

' Reached on success and after an error; a failure gets a fixed prefix added to the recorded
' description.
SetupExit:
        On Error Resume Next
        If hResult <> 0 Then
            Me.msErrorDescription = "Unable to setup the data list. " + Me.msErrorDescription
        End If

        Return hResult

SetupError:
        Dim lError As Integer = Err.Number
        sDescription = Err.Description
        Me.msErrorDescription = sDescription + " (" + Hex(lError) + ")"
        ' Any nonzero result tells the caller to read ErrorDescription.
        hResult = -893
        Resume SetupExit

    End Function

    ''' <summary>
    ''' Meaningful only after SetupForm has returned nonzero.
    ''' </summary>
    Public ReadOnly Property ErrorDescription() As String
        Get
            Return Me.msErrorDescription
        End Get
    End Property



    ''' <summary>
    ''' Read after the form hides to decide whether NewDataList should be used.
    ''' </summary>
    Public ReadOnly Property IsSave() As Boolean
        Get
            Return Me.mbIsSave
        End Get
    End Property

    ' ***************************************************************
    ' Name:         cmdShowInsertField_Click
    ' Abstract:     Show the insert field panel
    '               
    ' Parameters:   Standard
    ' ***************************************************************
    Private Sub cmdShowInsertField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowInsertField.Click
        On Error Resume Next

        ' The panel is hidden again by the field buttons, by Save and Cancel, or when the text box
        ' gets focus.
        Me.panelFields.Visible = True
        Me.lstInsertFields.Focus()

    End Sub

    ' ***************************************************************
    ' Name:         txtDataList_Enter
    ' Abstract:     Enter - hide panels
    '               
    ' Parameters:   Standard
    ' ***************************************************************
    Private Sub txtDataList_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDataList.Enter
        On Error Resume Next

        ' Returning to the text box closes the field panel without inserting anything.
        Me.panelFields.Visible = False

    End Sub

    ''' <summary>
    ''' Get the data list created by the user.
    ''' </summary>
    ''' <returns>List(Of String)</returns>
    Public ReadOnly Property NewDataList As List(Of String)
        Get
            ' Returns the stored list: either the trimmed list loaded by SetupForm or the list
            ' from the last save that changed it.
            Return Me.mDataList
        End Get
    End Property

End Class
End Namespace
