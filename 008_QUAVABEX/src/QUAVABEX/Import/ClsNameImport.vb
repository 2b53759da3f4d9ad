Namespace QUAVABEX.Import
Public NotInheritable Class FieldConstants
   Public Const Prefix_Import_Name As String = "Name_"
   Public Const Import_Name_Title = "Name_Title"
   Public Const Import_Name_First = "Name_First"
   Public Const Import_Name_Middle = "Name_Middle"
   Public Const Import_Name_Last = "Name_Last"
   Public Const Import_Name_Post = "Name_Post"
   Public Const Import_Name_Nickname = "Name_Nickname"
   Public Const Import_Name_Company = "Name_Company"
   Public Const Import_Name_LastCommaFirst = "Name_LF"
   Public Const Import_Name_FirstLast = "Name_FL"
   Public Const Import_Name_Full = "Name_Full"

   Public Const Prefix_Import_Address As String = "Address_"
   Public Const Import_Address_Type As String = "Address_Type"
   Public Const Import_Address_Position As String = "Address_Position"
   Public Const Import_Address_Dept As String = "Address_Dept"
   Public Const Import_Address_Company As String = "Address_Company"
   Public Const Import_Address_StreetA = "Address_StreetA"
   Public Const Import_Address_StreetB = "Address_StreetB"
   Public Const Import_Address_City = "Address_City"
   Public Const Import_Address_State = "Address_State"
   Public Const Import_Address_Zip = "Address_Zip"
   Public Const Import_Address_Country = "Address_Country"
   Public Const Import_Address_County = "Address_County"
   Public Const Import_Address_CityAndState = "Address_CityAndState"
   Public Const Import_Address_CityStateAndZip = "Address_CityStateAndZip"

   Public Const Prefix_Import_Phone As String = "Phone_"
   Public Const Import_Phone_Type = "Phone_Type"
   Public Const Import_Phone_AreaCode = "Phone_AreaCode"
   Public Const Import_Phone_Country = "Phone_Country"
   Public Const Import_Phone_Number = "Phone_Number"
   Public Const Import_Phone_Ext = "Phone_Ext"
   Public Const Import_Phone_Full = "Phone_PhoneFull"
   Public Const Import_Phone_AreaNumber = "Phone_PhoneAreaNumber"
   Public Const Import_Phone_AreaParenNumber = "Phone_PhoneAreaParenNumber"
   Public Const Import_Phone_TenDigits = "Phone_Phone10Digits"

   Public Const Prefix_Import_Email As String = "Email_"
   Public Const Import_Email_Type = "Email_Type"
   Public Const Import_Email_Address = "Email_Address"

   Public Const Prefix_Import_Web As String = "Web_"
   Public Const Import_Web_Type = "Web_Type"
   Public Const Import_Web_Address = "Web_Address"

   Public Const Prefix_Import_Notes As String = "Notes_"
   Public Const Import_Notes_Full = "Notes_Full"

   Public Const Prefix_Import_MyNotes As String = "MyNotes_"
   Public Const Import_MyNotes_Full = "MyNotes_Full"

   Public Const Prefix_Import_Category As String = "Cat_"
   Public Const Import_Category_Name = "Cat_Name"

   Public Const Prefix_Import_Custom As String = "Custom_"

End Class

Public Class FileParser
   Public Enum FileTypeEnum
      Unknown = -1
      Tab = 0
      Comma = 1
      AcceleratorText = 2
   End Enum

   Public Property ErrorDescription As String = ""
   Public Property FileName As String = ""
   Public Property FileType As FileTypeEnum = FileTypeEnum.Unknown
   Public ReadOnly Property LineCount As Int32
      Get
         If msLines Is Nothing Then
            Return 0
         Else
            Return msLines.GetUpperBound(0)
         End If
      End Get
   End Property
   Private msLines() As String = Nothing
   Private miLineIndex As Int32 = -1


   Public Function LoadFile() As Int32
      'If successful, returns the number of lines (records) loaded from the input file.
      'Returns a negative Int32 number on error. 
      Dim iReturn As Int32
      Try
         ' State is cleared first so that a failed load leaves no lines from an earlier file.
         ErrorDescription = ""
         msLines = Nothing
         miLineIndex = -1
         If String.IsNullOrWhiteSpace(FileName) Then
            ErrorDescription = "No file name is specified"
            Return -801
         End If
         If IO.File.Exists(FileName) = False Then
            ErrorDescription = "The file does not exist: " & FileName
            Return -802
         End If
         If myFileInUse(FileName) Then
            ErrorDescription = "The file is being used by another application: " & Environment.NewLine &
            FileName & Environment.NewLine & "Close the file in the other application and try again."
            Return -803
         End If
         iReturn = SetFileType()
         If iReturn = 0 Then
            If FileType = FileTypeEnum.AcceleratorText Then
               Try
                  Dim sSTX As String = Convert.ToChar(4)
                  Dim sETX As String = Convert.ToChar(3)
                  ' All reads of the file use Windows-1252.
                  Dim sAllText As String = IO.File.ReadAllText(FileName, System.Text.Encoding.GetEncoding(1252))
                  If String.IsNullOrEmpty(sAllText) Then
                     ErrorDescription = "The selected file is empty."
                     Return -804
                  ElseIf sAllText.Contains(sSTX) = False Then
                     ErrorDescription = "The Accelerator Text file is invalid."
                     Return -805
                  End If

                  'Import only information in the input file prior to the EOT (End of Transmission) character.
                  Dim iEndOfTextLocation As Int32 = sAllText.IndexOf(sSTX)
                  ' Only text before the first char 4 is used. Char 3 separates records, and
                  ' fields within a record are split on char 2 in myGetNextRecord.
                  msLines = sAllText.Substring(0, iEndOfTextLocation).Split(sETX.ToCharArray)
                  If msLines Is Nothing OrElse msLines.Length = 0 Then
                     ErrorDescription = "The selected Accelerator Text file is empty."
                     Return -804
                  End If
               Catch ex As Exception
                  iReturn = -901
                  ErrorDescription = "Unable to read the Accelerator Text file. " & ex.ToString()
               End Try
            Else
               Try
                  msLines = IO.File.ReadAllLines(FileName, System.Text.Encoding.GetEncoding(1252))
                  If msLines Is Nothing OrElse msLines.Length = 0 Then
                     ErrorDescription = "The selected file is empty."
                     Return -804
                  End If
               Catch ex As Exception
                  iReturn = -901
                  ErrorDescription = "Unable to read the file. " & ex.ToString()
               End Try
            End If
         End If

      Catch ex As Exception
         iReturn = -902
         ErrorDescription = "Unable to load the file. " & ex.ToString()
      End Try
      Return iReturn
   End Function

   Private Function SetFileType() As Int32
      '_FileType will either remain -1 (unknown) or be set here. The return value is 0 if successful and negative on error.
      Try
         ' A FileType set by the caller before LoadFile is kept, and no detection is done.
         If _FileType = FileTypeEnum.Unknown Then
            Dim sSTX As String = Convert.ToChar(4)
            Dim sAllText As String = IO.File.ReadAllText(_FileName, System.Text.Encoding.GetEncoding(1252))
            If String.IsNullOrWhiteSpace(sAllText) Then
               ErrorDescription = "The selected file is empty."
               Return -804
            ElseIf sAllText.Contains(sSTX) Then
               _FileType = FileTypeEnum.AcceleratorText
            ElseIf sAllText.Contains(vbTab) Then
               _FileType = FileTypeEnum.Tab
            Else
               _FileType = FileTypeEnum.Comma
            End If
         End If
      Catch ex As Exception
         ErrorDescription = "Unable to read the Accelerator Text file. " & ex.ToString()
         Return -901
      End Try
      Return 0
   End Function

   Private Function myFileInUse(ByVal sFileName As String) As Boolean
      Try
         'If a file is not already open in another application, this will succeed
         Dim oTestStream As IO.FileStream = IO.File.Open(sFileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.None)
         oTestStream.Close()
         oTestStream.Dispose()
         Return False
      Catch
         'If an exception was thrown, the file could not be opened
         Return True
      End Try
   End Function


   Public Function GetFirstRecord() As String()
      'Returns a string array with index 0 based whereas records start on line 1 in Excel.
      miLineIndex = -1
      Return GetNextRecord()
   End Function

   Public Function GetNextRecord() As String()
      ' Any negative index is treated as before the first line.
      If miLineIndex < 0 Then miLineIndex = -1
      ' LoadFile must have loaded lines first, since msLines is read without a null check. Nothing
      ' is returned once the last line has been read.
      If miLineIndex < msLines.GetUpperBound(0) Then
         miLineIndex += 1
         If _FileType = FileTypeEnum.Comma Then
            Return myGetNextRecordCSV_new()
         Else
            Return myGetNextRecord()
         End If
      Else
         Return Nothing
      End If
   End Function

   Private Function myGetNextRecord() As String()
      Dim sLine() As String = Nothing
      Dim chrDelim() As Char
      If _FileType = FileTypeEnum.AcceleratorText Then
         chrDelim = New Char() {Convert.ToChar(2)}
      Else
         chrDelim = vbTab.ToCharArray
      End If
      ' Non-breaking spaces are turned into plain spaces so that Trim removes them.
      sLine = msLines(miLineIndex).Replace(ChrW(160), " ").Split(chrDelim)
      Dim bDataDetected As Boolean = False

      For c As Int32 = 0 To sLine.GetUpperBound(0)
         sLine(c) = sLine(c).Trim
         ' Only one pair of enclosing quotes is removed; doubled quotes inside are left as they
         ' are.
         If sLine(c).Length > 1 AndAlso sLine(c).StartsWith(Chr(34)) AndAlso sLine(c).EndsWith(Chr(34)) Then
            sLine(c) = sLine(c).Substring(1, sLine(c).Length - 2).Trim
         End If
         bDataDetected = bDataDetected OrElse Not String.IsNullOrEmpty(sLine(c))
      Next

      ' A line whose fields are all empty comes back as a single empty field, whatever its column
      ' count.
      If bDataDetected = False Then sLine = New String() {""}
      Return sLine
   End Function

   Private Function myGetNextRecordCSV_new() As String()
      'Each iteration through the outer "Do" loop below reads one line of the file.
      'A record may span several lines when quoted text contains new-line characters.
      'Commas will only be taken as the delimiter character if not within quoted text.
      'If bIsStartOfRecord = True we are at the 1st character of the next item.

      'It splits first by New-Line and then by Comma and accounts for New-Line inside quotes.

      Dim vbDelim() As Char = ",".ToCharArray
      Dim colRecord As New List(Of String)
      Dim sItem = ""
      Dim sPlaceholder As String = Convert.ToChar(2)

      Dim bDoneReadingFile As Boolean = False
      Dim bIsStartOfRecord As Boolean = True  'We are at the 1st character of the item
      Dim bIsItemWithinQuotes As Boolean = False 'True when the next part is within quotes so that lines need to be combined in record.

      Do While bDoneReadingFile = False
         'Each line is broken completely into items in the record.
         'bDoneReadingFile means that the record is complete.
         Dim sallItemsInLine() As String = msLines(miLineIndex).Replace(ChrW(160), " ").Split(vbDelim)
         'Read each word as items in the line until the new-line
         For iDelim As Int32 = 0 To sallItemsInLine.Length - 1
            If bIsStartOfRecord Then
               sItem = sallItemsInLine(iDelim)
            ElseIf bIsItemWithinQuotes Then
               ' When a quoted item carries over from the previous line, the first piece of this
               ' line is joined with a new line instead of a comma. This puts back the line break
               ' inside the quotes.
               sItem &= Environment.NewLine & sallItemsInLine(iDelim)
               bIsItemWithinQuotes = False
            Else
               ' Splitting on commas also breaks quoted text at its commas. The pieces are joined
               ' again with the comma they lost until the item closes, so "a,b",c gives a,b and c.
               sItem &= "," & sallItemsInLine(iDelim)
            End If
            bIsStartOfRecord = False
            Dim sTest As String = sItem.Trim()
            ' Empty items and "" both become an empty field, and a blank line gives one empty
            ' field.
            If String.IsNullOrWhiteSpace(sTest) OrElse sTest.Equals("""""") Then
               colRecord.Add("")
               bIsStartOfRecord = True
            ElseIf sTest.StartsWith(Chr(34)) AndAlso sTest.EndsWith(Chr(34)) Then 'Beginning and ending quote on Same Line
               ' A lone quote character passes both tests above. The length check keeps it open as
               ' the start of a quoted item.
               If sTest.Length > 1 Then
                  ' Doubled quotes are first masked with the placeholder. Any quote still left
                  ' inside means the closing quote has not been reached, so the item stays open.
                  ' For "say ""hi""" nothing is left, and say "hi" is added.
                  sTest = sTest.Substring(1, sTest.Length - 2).Replace(Chr(34) & Chr(34), sPlaceholder)
                  If sTest.Contains(Chr(34)) = False Then
                     colRecord.Add(sItem.Trim().Substring(1, sItem.Trim().Length - 2).Replace(Chr(34) & Chr(34), Chr(34)))
                     bIsStartOfRecord = True
                  End If
               End If
            ElseIf sTest.StartsWith(Chr(34)) AndAlso sTest.EndsWith(Chr(34)) = False Then 'Starts with a quote and ends on Next Line
               'Keep the item open so that it combines with the next part.
            Else 'Does Not Start with a quote
               ' Unquoted items are trimmed and their doubled quotes collapsed to one.
               colRecord.Add(sItem.Trim().Replace(Chr(34) & Chr(34), Chr(34)))
               bIsStartOfRecord = True
            End If
         Next
         ' An item still open at the last line (an unclosed quote) ends the record there, as its
         ' last field (after the loop).
         If bIsStartOfRecord OrElse miLineIndex >= msLines.GetUpperBound(0) Then
            bDoneReadingFile = True
         Else
            bIsItemWithinQuotes = True
            ' Moving to the next line here uses it up as part of this record, so the next
            ' GetNextRecord call starts after it.
            miLineIndex += 1
         End If
      Loop
      If Not bIsStartOfRecord Then colRecord.Add(sItem.Trim().Substring(1).Replace(Chr(34) & Chr(34), Chr(34)))

      Return colRecord.ToArray
   End Function


   Public Function IsEndOfRecords() As Boolean
      If msLines Is Nothing Then
         Return True
      Else
         ' True once the current line is the last one, including continuation lines already used
         ' up by a multi-line CSV record.
         Return (miLineIndex >= msLines.GetUpperBound(0))
      End If
   End Function
End Class

End Namespace
