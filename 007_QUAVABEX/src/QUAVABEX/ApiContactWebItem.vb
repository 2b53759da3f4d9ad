' Tests, formats and trims web entries of a contact, reading only their Type and Address.
' FormatAllItems joins the "Type: Address" text that FormatWeb builds for each item and skips
' entries with no address. CleanList and CleanItem trim both fields and replace null or blank
' values with empty strings, and CleanList swaps null list entries for blank items.
Imports DorvaZa.Contact

Namespace QUAVABEX
    Public NotInheritable Class ApiContactWebItem
        ''' <summary>
        ''' Returns True if the web instance is null or if it has no data
        ''' </summary>
        ''' <param name="obj"></param>
        ''' <param name="ExcludeType">True to ignore the type field, otherwise all fields are checked</param>
        Public Shared Function IsEmpty(obj As WebItem, ExcludeType As Boolean) As Boolean
            ' An item that has a Type but no Address is not empty unless ExcludeType is True.
            If obj Is Nothing Then Return True
            IsEmpty = String.IsNullOrWhiteSpace(obj.Address)
            If Not ExcludeType Then
                IsEmpty = IsEmpty AndAlso String.IsNullOrWhiteSpace(obj.Type)
            End If
        End Function
        ''' <summary>
        ''' Null items and items without an address add nothing, so delimiters appear only between
        ''' entries; a null delimiter means Environment.NewLine.
        ''' </summary>
        Public Shared Function FormatAllItems(items As List(Of WebItem), Optional sItemBreakDelimiter As String = Nothing) As String
            FormatAllItems = ""
            If items?.Count > 0 Then
                If sItemBreakDelimiter Is Nothing Then sItemBreakDelimiter = Environment.NewLine
                For Each itm In items
                    If itm Is Nothing Then Continue For
                    Dim s As String = FormatWeb(itm)
                    If s.Length > 0 Then
                        If FormatAllItems.Length = 0 Then
                            FormatAllItems = s
                        Else
                            FormatAllItems &= sItemBreakDelimiter & s
                        End If
                    End If
                Next
            End If
        End Function
        ''' <summary>
        ''' Trims on output without changing the item: Type " Home " and Address " site " give
        ''' "Home: site", and a blank Type gives just the address.
        ''' </summary>
        Public Shared Function FormatWeb(obj As WebItem) As String
            If obj Is Nothing OrElse String.IsNullOrWhiteSpace(obj.Address) Then Return ""

            Return If(String.IsNullOrWhiteSpace(obj.Type), obj.Address.Trim(), obj.Type.Trim() & ": " & obj.Address.Trim())
        End Function
        ''' <summary>
        ''' ByRef so a null list comes back empty. Null entries are replaced by cleared items.
        ''' </summary>
        Public Shared Sub CleanList(ByRef lst As List(Of WebItem))
            If lst Is Nothing Then
                lst = New List(Of WebItem)
            ElseIf lst.Count > 0 Then
                For i As Integer = 0 To lst.Count - 1
                    Dim obj As WebItem = lst(i)
                    ' CleanItem takes its argument ByVal, so it cannot replace a null reference
                    ' for the caller. This ByRef ClearItem call creates the blank item that is
                    ' stored back.
                    If obj Is Nothing Then ClearItem(obj)
                    CleanItem(obj)
                    lst(i) = obj
                Next
            End If
        End Sub
        ''' <summary>
        ''' Trims Type and Address in place and turns null or whitespace values into empty strings.
        ''' </summary>
        Public Shared Sub CleanItem(obj As WebItem)
            On Error Resume Next
            If obj Is Nothing Then
                ClearItem(obj)
                Exit Sub
            End If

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
        End Sub
        ''' <summary>
        ''' Creates the item when it is null, then sets Type and Address to empty strings.
        ''' </summary>
        Public Shared Sub ClearItem(ByRef obj As WebItem)
            On Error Resume Next
            If obj Is Nothing Then obj = New WebItem
            obj.Type = ""
            obj.Address = ""
        End Sub

    End Class

End Namespace
