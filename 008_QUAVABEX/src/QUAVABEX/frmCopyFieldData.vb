' Lets the user choose a source and a destination custom field for a copy, then hands the choice
' back through public fields. SetupForm must run first: it fills the 'From' list with every custom
' field and the 'To' list only with fields whose value can be edited. After the form hides, the
' caller reads bCopy; FieldGUIDFrom, FieldGUIDTo and bOverwrite were just written only when it is
' True.
Imports DorvaZa.FieldList

Namespace QUAVABEX
Public Class frmCopyFieldData

    ''' <summary>
    ''' Filled only when SetupForm fails.
    ''' </summary>
    Public ErrorDescription As String
    Public FieldGUIDFrom As String
    Public FieldGUIDTo As String
    Public bCopy As Boolean
    Public bOverwrite As Boolean

    ''' <summary>
    ''' Returns 0 on success and -32 on any error, with the message left in ErrorDescription.
    ''' </summary>
    Public Function SetupForm(uFields As ContactEditListResult) As Integer

        On Error GoTo Err_

        bCopy = False
        Me.Icon = My.Resources.ico101

        With lstFrom
            .Items.Clear()
            lstTo.Items.Clear()
            ' When uFields or its CustomFields is Nothing, the comparison yields Nothing, which If
            ' treats as False, so both lists stay empty.
            If uFields?.CustomFields?.Count > 0 Then
                For Each c In uFields.CustomFields
                    .Items.Add(New AccListBoxItem(c.FieldName, c.FieldID))
                    If c.CanEditValue Then lstTo.Items.Add(New AccListBoxItem(c.FieldName, c.FieldID))
                Next
            End If
            If .Items.Count > 0 Then .SelectedIndex = 0
            If lstTo.Items.Count > 0 Then lstTo.SelectedIndex = 0
        End With

        Exit_:
        On Error Resume Next
        Exit Function

        Err_:
        ErrorDescription = Err.Description
        SetupForm = -32
        Resume Exit_

    End Function

    Private Sub cmdCancel_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCancel.Click
        On Error Resume Next
        bCopy = False
        Hide()
    End Sub

    Private Sub cmdCopy_Click(eventSender As Object, eventArgs As EventArgs) Handles cmdCopy.Click
        On Error Resume Next '<< VERY IMPORTANT to trap errors
        Dim bGo As Boolean, sTmp As String
        bGo = True : sTmp = ""
        bCopy = False

        'Make sure some stuff has been selected.
        Dim sFrom As String
        sFrom = ""
        ' Each check runs only while bGo is still True, so sTmp holds the message of the first
        ' failing check only.
        If bGo Then
            bGo = False
            With lstFrom
                If .SelectedIndex >= 0 And .SelectedIndex < .Items.Count Then
                    Dim It As AccListBoxItem = .SelectedItem
                    sFrom = It.ItemKey
                    ' The item key counts only if AccGuidHelper accepts it as a valid, non-null
                    ' GUID in the "B" format.
                    bGo = AccGuidHelper.IsValidGuidAndNotNullGuid(sFrom, "B")
                End If
            End With
            If Not bGo Then sTmp = "You must make a 'From' selection."
        End If
        Dim sTo As String
        sTo = ""
        If bGo Then
            bGo = False
            With lstTo
                If .SelectedIndex >= 0 And .SelectedIndex < .Items.Count Then
                    Dim It As AccListBoxItem = .SelectedItem
                    sTo = It.ItemKey
                    bGo = AccGuidHelper.IsValidGuidAndNotNullGuid(sTo, "B")
                End If
            End With
            If Not bGo Then sTmp = "You must make a 'To' selection."
        End If

        If bGo Then
            If sFrom = sTo Then
                bGo = False
                sTmp = "The 'From' and 'To' selections must be different fields."
            End If
        End If

        If bGo Then
            ' A No answer leaves sTmp empty, so the form stays open with no message.
            bGo = oaMsgBoxYesNo(Me, "Are you sure you want to copy the custom fields?", "", True, False)
        End If

        If bGo Then
            FieldGUIDFrom = sFrom : FieldGUIDTo = sTo
            bOverwrite = chkOverwrite.Checked
            bCopy = True
            Hide()
        ElseIf sTmp.Length > 0 Then
            Call oaMsgBox(Me, sTmp, "")
        End If

    End Sub

End Class
End Namespace
