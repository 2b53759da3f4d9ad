' Provides helpers for WebItem lists, matching the email helpers: a blank test, text rendering,
' and normalizing fields in place. FormatAllItems joins the non-empty strings from FormatWeb,
' using a newline by default. CleanList swaps Nothing slots for blank items from ClearItem and
' passes every other entry to CleanItem, which trims Type and Address or sets them to an empty
' string.
Imports DorvaZa.Contact

Namespace QUAVABEX
    Public NotInheritable Class ApiContactWebItem

        ''' <summary>
        ''' An item is blank when its Address is null or whitespace, and also its Type unless
        ''' ExcludeType is True; obj must not be Nothing.
        ''' </summary>
        Public Shared Function IsEmpty(obj As WebItem, ExcludeType As Boolean) As Boolean
            If String.IsNullOrWhiteSpace(obj.Address) Then
                If ExcludeType Then
                    Return True
                Else
                    Return String.IsNullOrWhiteSpace(obj.Type)
                End If
            Else
                Return False
            End If
        End Function

        Public Shared Function FormatAllItems(items As List(Of WebItem), _
                                Optional sItemBreakDelimiter As String = Nothing) As String

            Dim sFull As String, sAddr As String
            sFull = ""
            If Not items Is Nothing Then
                If items.Count > 0 Then
                    ' Only Nothing picks the newline default; an explicit "" joins the entries
                    ' with nothing between them.
                    If sItemBreakDelimiter Is Nothing Then
                        sItemBreakDelimiter = Environment.NewLine
                    End If
                    For Each obj In items
                        If Not obj Is Nothing Then
                            sAddr = FormatWeb(obj)
                            If sAddr.Length > 0 Then
                                If sFull.Length = 0 Then
                                    sFull = sAddr
                                Else
                                    sFull &= sItemBreakDelimiter & sAddr
                                End If
                            End If
                        End If
                    Next
                End If
            End If
            Return sFull
        End Function

        ''' <summary>
        ''' Returns "Type: address" when a Type is set, otherwise the trimmed address. Unlike
        ''' FormatEmail, it also returns "" for a Nothing item rather than reading its properties.
        ''' </summary>
        Public Shared Function FormatWeb(obj As WebItem) As String
            If Not obj Is Nothing AndAlso Not String.IsNullOrWhiteSpace(obj.Address) Then
                If String.IsNullOrWhiteSpace(obj.Type) Then
                    Return obj.Address.Trim()
                Else
                    Return obj.Type.Trim() & ": " & obj.Address.Trim()
                End If
            Else
                Return ""
            End If
        End Function

        Public Shared Sub CleanList(ByRef lst As List(Of WebItem))
            If lst Is Nothing Then
                lst = New List(Of WebItem)
            Else
                If lst.Count > 0 Then
                    For i As Integer = 0 To lst.Count - 1
                        Dim item As WebItem = lst(i)
                        ' A Nothing slot gets a blank item from ClearItem through ByRef, which is
                        ' written back into the list; other items are cleaned in place through
                        ' their reference.
                        If item Is Nothing Then
                            ClearItem(item)
                            lst(i) = item
                        Else
                            CleanItem(item)
                        End If
                    Next
                End If
            End If
        End Sub

        Public Shared Sub CleanItem(obj As WebItem)
            On Error Resume Next
            If obj Is Nothing Then
                ClearItem(obj)
            Else
                If Not String.IsNullOrWhiteSpace(obj.Type) Then
                    obj.Type = obj.Type.Trim
                Else
                    obj.Type = ""
                End If

                If Not String.IsNullOrWhiteSpace(obj.Address) Then
                    obj.Address = obj.Address.Trim
                Else
                    obj.Address = ""
                End If
            End If
        End Sub

        ''' <summary>
        ''' ByRef lets a Nothing argument come back as a new, fully blank instance.
        ''' </summary>
        Public Shared Sub ClearItem(ByRef obj As WebItem)
            On Error Resume Next
            If obj Is Nothing Then
                obj = New WebItem
            End If

            obj.Type = ""
            obj.Address = ""
        End Sub
    End Class
End Namespace
