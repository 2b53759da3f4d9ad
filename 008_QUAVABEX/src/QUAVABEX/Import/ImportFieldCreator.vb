' Converts between field strings such as "Phone_Type:2" or "Custom_abc" and ImportField objects,
' using the same "constant:index" form that the field list IDs use.
Namespace QUAVABEX.Import
    Public NotInheritable Class ImportFieldCreator
        Private Sub New()

        End Sub
        ''' <summary>
        ''' Returns Nothing for null or blank input. A colon is checked first: "Phone_Type:2" gives
        ''' constant "Phone_Type" and Index 2, and text after the colon that is not an integer
        ''' leaves Index 0. Without a colon, the whole trimmed text is the constant, so "Custom_abc"
        ''' gives constant "Custom_abc" and CustomGuid "abc". "Custom_x:1" takes the colon branch
        ''' and gets no CustomGuid.
        ''' </summary>
        Public Shared Function ParseField([field] As String) As ImportField
            Dim item As ImportField = Nothing
            If Not String.IsNullOrWhiteSpace([field]) Then
                item = New ImportField()
                item.FieldConstant = ""
                item.Index = 0
                item.CustomGuid = ""
                [field] = [field].Trim()
                Dim p As Integer = [field].IndexOf(":"c)
                If p >= 0 Then
                    item.FieldConstant = [field].Substring(0, p)
                    Dim indexStr As String = [field].Substring(p + 1)
                    Integer.TryParse(indexStr, item.Index)
                Else
                    item.FieldConstant = [field]
                    If [field].StartsWith("Custom_", StringComparison.OrdinalIgnoreCase) Then
                        item.CustomGuid = [field].Substring("Custom_".Length).Trim()
                    End If
                End If
            End If
            Return item
        End Function
        ''' <summary>
        ''' Returns "Custom_" plus the trimmed ID, or "" when the ID is blank.
        ''' </summary>
        Public Shared Function CreateCustomField(CustomGuid As String) As String
            If Not String.IsNullOrWhiteSpace(CustomGuid) Then
                'WARNING: If you change this you have to change the ToGridString in ImportFileInfo() 
                Return ("Custom_" + CustomGuid.Trim())
            End If
            Return ""
        End Function
        ''' <summary>
        ''' An index of 0 or less gives the bare constant, while ("Phone_Type", 2) gives
        ''' "Phone_Type:2", the form ParseField splits back apart.
        ''' </summary>
        Public Shared Function CreateFieldIndex(FieldConstant As String, Index As Integer) As String
            If Not String.IsNullOrWhiteSpace(FieldConstant) Then
                If Index <= 0 Then
                    Return FieldConstant.Trim()
                Else
                    Return (FieldConstant.Trim() + ":" + Index.ToString())
                End If
            End If
            Return ""
        End Function
        ''' <summary>
        ''' Returns "" for Nothing or a blank constant. A constant equal to exactly "Custom_" has
        ''' the trimmed CustomGuid appended, and yields "" if that ID is blank; any other constant
        ''' is formatted as in CreateFieldIndex.
        ''' </summary>
        Public Shared Function CreateField(item As ImportField) As String
            If item IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(item.FieldConstant) Then
                If item.FieldConstant.Equals("Custom_", StringComparison.OrdinalIgnoreCase) Then
                    If Not String.IsNullOrWhiteSpace(item.CustomGuid) Then
                        'WARNING: Must be in the above CreateCustomField() 
                        Return (item.FieldConstant.Trim() + item.CustomGuid.Trim())
                    End If
                Else
                    If item.Index <= 0 Then
                        Return item.FieldConstant.Trim()
                    Else
                        Return (item.FieldConstant.Trim() + ":" + item.Index.ToString())
                    End If
                End If
            End If
            Return ""
        End Function
    End Class
End Namespace
