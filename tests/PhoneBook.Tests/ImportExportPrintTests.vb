Imports System.IO
Imports QUAVABEX

''' <summary>
''' The phone book's file jobs (import, export, label formats, merge data, e-mail link, copy) through
''' its own classes, on files and contacts the tests make, against the stand-in.
''' </summary>
<Collection("StandIn")>
Public Class ImportExportPrintTests

    Public Sub New(fixture As StandInFixture)
    End Sub

    Private Shared Function TempFile(sExt As String) As String
        Return Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & sExt)
    End Function

    ''' <summary>The import wizard's parser reads a CSV file with a header, a quoted comma and a
    ''' quoted line break, and finds the file type by itself.</summary>
    <Fact>
    Public Sub ImportParserReadsQuotedCsvRecords()
        Dim sFile As String = TempFile(".csv")
        File.WriteAllText(sFile, "First,Last,Company" & vbCrLf & "Alice,Anders,""Acme, Inc.""" & vbCrLf & "Bob,""Baker" & vbCrLf & "Jr."",Baker Bros" & vbCrLf)
        Try
            Dim p As New Import.FileParser With {.FileName = sFile}
            Assert.Equal(0, p.LoadFile())
            Assert.Equal(Import.FileParser.FileTypeEnum.Comma, p.FileType)
            Assert.Equal({"First", "Last", "Company"}, p.GetFirstRecord())
            Assert.Equal({"Alice", "Anders", "Acme, Inc."}, p.GetNextRecord())
            Assert.Equal({"Bob", "Baker" & Environment.NewLine & "Jr.", "Baker Bros"}, p.GetNextRecord())
            Assert.Null(p.GetNextRecord())
        Finally
            File.Delete(sFile)
        End Try
    End Sub

    ''' <summary>A file in the export's own Accelerator text format (fields ^B, records ^C,
    ''' end ^D) is recognised and read back by the import parser; a missing file is refused.</summary>
    <Fact>
    Public Sub ImportParserReadsTheAcceleratorTextFormat()
        Dim sFile As String = TempFile(".txt")
        File.WriteAllText(sFile, "First" & ChrW(2) & "Last" & ChrW(3) & "Carla" & ChrW(2) & "Cruz" & ChrW(3) & ChrW(4))
        Try
            Dim p As New Import.FileParser With {.FileName = sFile}
            Assert.Equal(0, p.LoadFile())
            Assert.Equal(Import.FileParser.FileTypeEnum.AcceleratorText, p.FileType)
            p.GetFirstRecord()
            Assert.Equal({"Carla", "Cruz"}, p.GetNextRecord())
        Finally
            File.Delete(sFile)
        End Try
        Assert.Equal(-802, New Import.FileParser With {.FileName = sFile}.LoadFile())
    End Sub

    ''' <summary>An area-number phone column with a "+1-" country prefix gives the area code and
    ''' the number, without a leading dash.</summary>
    <Fact>
    Public Sub ImportParserSplitsAPlusOneAreaNumberPhone()
        Dim p As New Import.ContactParser()
        Assert.Equal(0, p.ParseContact({"Phone_PhoneAreaNumber:0"}, {"+1-415-555-0100"}, {"Phone"}))
        Assert.Equal("415", p.Contact.Phones(0).AreaCode)
        Assert.Equal("555-0100", p.Contact.Phones(0).Number)
    End Sub

    ''' <summary>The address-list export writes the header and one line per contact in the
    ''' chosen format, and refuses to overwrite a file.</summary>
    <Fact>
    Public Sub ExportWritesHeaderAndContactLines()
        Dim sEid As String = NewContact("Erin", "Export", "Exco")
        Dim sFile As String = TempFile(".csv")
        Dim settings As New DorvaZa.Options.ContactExportSettings With {
            .FileFormat = DorvaZa.Options.ContactExportSettings.FileFormat_Enum.CSV, .Header = True,
            .NameFirst = True, .NameLast = True, .NameCompany = True, .AddressCount = 1, .AddressCity = True}
        Try
            Dim exp As New ApiExportAddressList With {.FileName = sFile, .EntryIDs = New List(Of String) From {sEid}, .Settings = settings}
            Assert.Equal(0, exp.ExportContacts())
            Dim lines = File.ReadAllLines(sFile)
            Assert.Equal(2, lines.Length)
            Assert.Equal("""Erin"",""Export"",""Exco"",""Springfield""", lines(1))
            Assert.Equal(4, lines(0).Split(","c).Length)
            Assert.NotEqual(0, exp.ExportContacts())
        Finally
            File.Delete(sFile)
        End Try
    End Sub

    ''' <summary>A label format saved through PrintDef comes back in the format list with
    ''' its sheet layout and frames.</summary>
    <Fact>
    Public Sub LabelFormatKeepsItsSheetAndFrames()
        Dim fmt As New PrintDefLabelFormat With {.CategoryName = "Tests", .FormatName = "3 x 10 " & Guid.NewGuid().ToString("N"),
            .NumAcross = 3, .NumDown = 10, .LabelWidth = 2.63F, .LabelHeight = 1.0F, .HorizPitch = 2.75F, .VertPitch = 1.0F,
            .TopMargin = 0.5F, .SideMargin = 0.19F, .PageWidth = 8.5F, .PageHeight = 11.0F}
        fmt.Frame_Contact.FrameWidth = 2.5F
        fmt.Frame_Contact.Lines = "<NAME>"
        Assert.Equal(0, fmt.SaveAsNew())
        Dim list As New PrintDefLabelFormats
        Assert.Equal(0, list.GetFormats())
        Dim back = list.Formats.Single(Function(f) f.PrintID = fmt.PrintID)
        Assert.Equal({3, 10}, {back.NumAcross, back.NumDown})
        Assert.Equal({2.75F, 0.19F, 2.5F}, {back.HorizPitch, back.SideMargin, back.Frame_Contact.FrameWidth})
        Assert.Equal("<NAME>", back.Frame_Contact.Lines)
        Assert.Contains("Tests", list.GetLoadedCategories())
        Assert.Equal(0, fmt.DeleteByPrintID())
    End Sub

    ''' <summary>A saved format without a category listed with one that has one: each category
    ''' is named once, the missing one as empty.</summary>
    <Fact>
    Public Sub LabelCategoriesTakeAFormatWithoutCategory()
        Dim fmts = {New PrintDefLabelFormat With {.CategoryName = Nothing, .FormatName = "No category"},
                    New PrintDefLabelFormat With {.CategoryName = "Tests", .FormatName = "With category"}}
        For Each fmt In fmts : Assert.Equal(0, fmt.SaveAsNew()) : Next
        Try
            Dim list As New PrintDefLabelFormats
            Assert.Equal(0, list.GetFormats())
            Dim cats As List(Of String) = list.GetLoadedCategories()
            Assert.Single(cats, Function(c) c = "")
            Assert.Single(cats, Function(c) c = "Tests")
        Finally
            For Each fmt In fmts : fmt.DeleteByPrintID() : Next
        End Try
    End Sub

    ''' <summary>A search result's label takes the postal code field from the contact's
    ''' address, and with the name left out no surname field stays on it.</summary>
    <Fact>
    Public Sub LabelFieldsTakeThePostalCodeAndLeaveOutTheSurname()
        Dim c = ApiContactItem.GetContact(NewContact("Lena", "Labelsurname", sZip:="02108"), True, False, False, False, False)
        For Each sName As String In {"<SURNAME>", "<SURNAME, FIRST>"}
            Dim sLines As String = modLabel.LabelStripFields(sName & Environment.NewLine & "<PCODE>", False, True, True, True, True, True)
            Assert.Equal("02108", modLabel.ReplaceFieldsWithDataApi(sLines, c, False, 1, ""))
        Next
    End Sub

    ''' <summary>A label format's settings written where the decimal separator is a comma
    ''' read back with their fractions.</summary>
    <Fact>
    Public Sub LabelFormatSettingsKeepFractionsUnderACommaCulture()
        Dim ci As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Dim fmt As New PrintDefLabelFormat With {.LabelWidth = 2.63F, .PageWidth = 8.5F, .SideMargin = 0.19F}
            fmt.Frame_Contact.FrameWidth = 2.5F
            Dim back As New PrintDefLabelFormat
            Assert.Equal(0, back.ConvertFromSettings(fmt.ConvertToSettings()))
            Assert.Equal({2.63F, 8.5F, 0.19F, 2.5F}, {back.LabelWidth, back.PageWidth, back.SideMargin, back.Frame_Contact.FrameWidth})
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = ci
        End Try
    End Sub

    ''' <summary>The Word merge data file has a header row naming as many fields as each
    ''' contact record holds, then one record per contact.</summary>
    <Fact>
    Public Sub MergeDataFileHeaderLinesUpWithItsRecords()
        Dim sEid As String = NewContact("Mia", "Merge", "Mergeco")
        Dim sFile As String = TempFile(".dat")
        Dim ms As New AccMenuMergeDataSettings With {.DataFile = sFile, .IsQuick = False,
            .DataFileFormat = AccMenuConstants.DataFileFormat_Enum.RTF, .DocFormatType = AccMenuConstants.DocFormatType_Enum.Label,
            .DocUseContactName = True, .DocUseContactCompany = True}
        Try
            Dim df As New AccMenuMerge2DataFile With {.MergeSettings = ms}
            Assert.Equal(0, df.CreateForList(New List(Of String) From {sEid}))
            Dim sText As String = File.ReadAllText(sFile)
            Assert.StartsWith("{\rtf1", sText)
            Dim rows = sText.Substring(sText.IndexOf("ID\tab ")).Split({"\par "}, StringSplitOptions.RemoveEmptyEntries)
            Dim header = rows(0).Split({"\tab "}, StringSplitOptions.None)
            Dim record = rows(1).Split({"\tab "}, StringSplitOptions.None)
            Assert.Equal(header.Length, record.Length)
            Assert.Equal(sEid, record(0))
            Assert.Contains("Mia", record)
        Finally
            File.Delete(sFile)
        End Try
    End Sub

    ''' <summary>The WordPerfect merge data file is written byte for byte: the WP file signature,
    ''' then the field names and the contact, ended with the one-byte WP codes.</summary>
    <Fact>
    Public Sub WordPerfectMergeDataFileKeepsItsBytes()
        Dim sEid As String = NewContact("Wes", "Perfect", "WP Co")
        Dim sFile As String = TempFile(".dat")
        Dim ms As New AccMenuMergeDataSettings With {.DataFile = sFile, .IsQuick = False, .DocUseContactName = True,
            .DataFileFormat = AccMenuConstants.DataFileFormat_Enum.WP60, .DocFormatType = AccMenuConstants.DocFormatType_Enum.Letter}
        Try
            Assert.Equal(0, New AccMenuMerge2DataFile With {.MergeSettings = ms}.CreateForList(New List(Of String) From {sEid}))
            Dim b As Byte() = File.ReadAllBytes(sFile)
            Assert.Equal(New Byte() {&HFF, &H57, &H50, &H43, &H10}, b.Take(5).ToArray())
            Dim sText As String = System.Text.Encoding.GetEncoding(1252).GetString(b)
            Assert.Contains("ID" & ChrW(&HDE), sText)
            Assert.Contains("Wes", sText)
        Finally
            File.Delete(sFile)
        End Try
    End Sub

    ''' <summary>The desktop mail item the settings fall back to is found in the served
    ''' catalogue, and puts an address into To or CC of a mailto: link.</summary>
    <Fact>
    Public Sub DefaultMailClientMakesMailtoLinks()
        Dim item = New AccPBMailtoItems().GetDefaultItem()
        Assert.NotNull(item)
        Assert.False(item.IsCopyToClipboard)
        Assert.Equal("mailto:a@b.test", item.MailtoCommand("a@b.test"))
        Assert.Equal("mailto:?cc=a@b.test", item.MailtoCommand("", "a@b.test"))
    End Sub

    ''' <summary>The clipboard text of a contact holds its name in the chosen name format.</summary>
    <Fact>
    Public Sub CopyToClipboardTextUsesTheNameFormat()
        Dim sEid As String = NewContact("Cody", "Copy", "Copyco")
        Dim uSettings As New AccSettingsPaste With {.NameFormat = "<Last, First>"}
        Dim sText As String = DbMainModContact.QuickAddressText(Nothing, sEid, uSettings)
        Assert.StartsWith("Copy, Cody" & Environment.NewLine & "Copyco", sText)
    End Sub

End Class
