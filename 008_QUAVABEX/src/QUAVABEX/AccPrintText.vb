Option Explicit On
Imports System.IO

Namespace QUAVABEX
Module AccPrintPBFile

    Public Function oaPrnFile() As String
        On Error Resume Next
        oaPrnFile = myGetTempPath() & "\OAPRN.TXT"
    End Function

    Private Function myGetTempPath() As String
        On Error Resume Next
        myGetTempPath = System.IO.Path.GetTempPath()
        If myGetTempPath.Length = 0 Then
            myGetTempPath = My.Application.Info.DirectoryPath
            If myGetTempPath.Length > 0 AndAlso myGetTempPath.EndsWith("\") = False Then myGetTempPath &= "\"
            myGetTempPath &= "temp"
        ElseIf myGetTempPath.EndsWith("\") Then
            myGetTempPath &= "officea"
        Else
            myGetTempPath &= "\officea"
        End If
        If System.IO.Directory.Exists(myGetTempPath) = False Then System.IO.Directory.CreateDirectory(myGetTempPath)
    End Function

End Module

Module AccPrintText

    Public Function PrintText(ByVal sPrintText As String, ByRef lErrCode As Integer, Optional ByVal sPrintFile As String = "", Optional ByVal lNumCopies As Integer = 1, Optional ByVal bPrintDateInFooter As Boolean = False, Optional ByVal bPrintPageNumInFooter As Boolean = False, Optional ByVal sHeaderText As String = "", Optional ByVal sFontName As String = "Arial Black", Optional ByVal lFontSize As Integer = 240, Optional ByVal bFontBold As Boolean = False, Optional ByVal bFontItalic As Boolean = False) As Integer
        Dim oaInit As PrintFileInitOpt
        On Error GoTo L1

        Dim lFile As Integer
        Dim sPFile, sPrn As String
        Dim lPrintStep As Integer
        Dim lCopy As Integer
        Dim sCtrlChar As String = ""

        lErrCode = 0
        If lNumCopies <= 0 Then
            lNumCopies = 1
        ElseIf lNumCopies > 100 Then
            lNumCopies = 100
        End If

        oaInit.Header = sHeaderText
        oaInit.bUseDate = bPrintDateInFooter
        oaInit.bUsePageNums = bPrintPageNumInFooter
        oaInit.Columns = 1
        oaInit.TabStopTwips = 720
        oaInit.MargL = 1440
        oaInit.MargR = 1440
        oaInit.MargT = 1440
        oaInit.MargB = 1440
        oaInit.MargH = 720
        oaInit.MargF = 15120
        oaInit.FontName = sFontName
        oaInit.FontSize = lFontSize
        oaInit.FontBold = bFontBold
        oaInit.FontItalic = bFontItalic

        On Error Resume Next
        If String.IsNullOrWhiteSpace(sPrintFile) Then
            sPFile = oaPrnFile()
        Else
            sPFile = sPrintFile
        End If

        myKillFile(sPFile)

        On Error GoTo L1

        lPrintStep = -1

        lFile = FreeFile()
        FileOpen(lFile, sPFile, OpenMode.Binary, OpenAccess.Write)
        lPrintStep = -2

        sCtrlChar = Convert.ToChar(27)       'Control

        sPrn = PrintFileInitSimple(oaInit)
        If sPrn.Length <= 0 Then GoTo L0

        FilePut(lFile, sPrn)

        sPrn = sCtrlChar & "TP2 " & sCtrlChar & "ZS "      'TextStyle BODY, size small
        FilePut(lFile, sPrn)

        sPrn = sPrintText
        FilePut(lFile, sPrn)
        sPrn = sCtrlChar & "VE "         'end latest paragraph

        For lCopy = 2 To lNumCopies
            sPrn = sPrn & sCtrlChar & "ZR " & sPrintText & sCtrlChar & "VE "     'force a break (start a new page), then the text again
        Next

        sPrn = sPrn & sCtrlChar & "ZE "         'print end of file
        FilePut(lFile, sPrn)
        lPrintStep = 0

L0:

        On Error Resume Next

        FileClose(lFile)

        PrintText = lPrintStep
        Exit Function

L1:
        lErrCode = Err.Number
        If lPrintStep = 0 Then
            lPrintStep = -100 - 0 'PRINT_FILE_err_first - result
        End If

        Resume L0

    End Function

    Private Structure PrintFileInitOpt
        Public bUseDate As Boolean
        Public bUsePageNums As Boolean
        Public Columns As Integer
        Public TabStopTwips As Integer
        Public Header As String
        Public MargL As Integer
        Public MargR As Integer
        Public MargT As Integer
        Public MargB As Integer
        Public MargH As Integer
        Public MargF As Integer
        Public MargC As Integer
        'body font
        Public FontName As String
        Public FontSize As Integer
        Public FontBold As Boolean
        Public FontItalic As Boolean
    End Structure

    Private Function PrintFileInitSimple(ByRef PFInit As PrintFileInitOpt) As String
        On Error GoTo L1

        Dim sCmd As String = ""
        Dim sCtrlChar As String = ""
        Dim sFooterLeft As String = ""
        Dim sFooterRight As String = ""

        Dim sHeaderText As String = ""

        sCtrlChar = Convert.ToChar(27)         '27: "<Esc>" - ESC must precede every oa Control Characters...

        'HEADER / FOOTER
        sFooterLeft = ""
        If PFInit.bUseDate = True Then
            sFooterLeft = System.DateTime.Now.ToString("D")
        End If
        sFooterRight = ""
        If PFInit.bUsePageNums = True Then
            sFooterRight = "page " & sCtrlChar & "ZP "
        End If

        sCmd = sCtrlChar & "TN4 "      ' reset all text definitions to LaserOverlay font definitions
        If PFInit.Header.Length > 0 Then sCmd &= sCtrlChar & "HN1 "
        If sFooterLeft.Length > 0 Or sFooterRight.Length > 0 Then sCmd &= sCtrlChar & "FN1 "

        sCmd &= sCtrlChar & "BS "       'center on binds (FORM I/P) (used if 2 pages/sheets)
        sCmd &= sCtrlChar & "VI0 "      'don't print page number in upper corner of page
        sCmd &= sCtrlChar & "ML" & PFInit.MargL.ToString & " "      ' set left margin
        sCmd &= sCtrlChar & "MR" & PFInit.MargR.ToString & " "      ' right margin
        sCmd &= sCtrlChar & "MT" & PFInit.MargT.ToString & " "      ' top margin
        sCmd &= sCtrlChar & "MB" & PFInit.MargB.ToString & " "      ' bottom margin

        'Set margin between columns
        If PFInit.Columns > 1 Then
            sCmd &= sCtrlChar & "VC" & PFInit.Columns.ToString & " " & sCtrlChar & "VS" & PFInit.MargC.ToString & " "
        End If

        sCmd &= sCtrlChar & "ZT" & PFInit.TabStopTwips.ToString & " " & sCtrlChar & "VE "

        'text definitions  
        'Body Text
        sCmd &= oaTextDef(1, PFInit.FontName, PFInit.FontSize, PFInit.FontBold, PFInit.FontItalic) & sCtrlChar & "TE "      'Body Text
        sCmd &= oaTextDef(2, PFInit.FontName, PFInit.FontSize, PFInit.FontBold, PFInit.FontItalic) & sCtrlChar & "TE "      'Body Text
        sCmd &= oaTextDef(3, PFInit.FontName, PFInit.FontSize, True, PFInit.FontItalic) & sCtrlChar & "TE "      'Body Text
        sCmd &= oaTextDef(4, PFInit.FontName, PFInit.FontSize + 200, PFInit.FontBold, PFInit.FontItalic) & sCtrlChar & "TE "      'Body Text

        'HEADER
        'to put a text in the header, define text start (HI) with text
        'definition number that is Text. This text will be used on EVERY
        'page, until an Text End (HE) is specified.

        If PFInit.Header.Length > 0 Then
            sCmd &= sCtrlChar & "HI1 "         'define header TD = 1
            sHeaderText = sCtrlChar & "TP1 " & sCtrlChar & "ZS " & PFInit.Header        'textdef temp
            sCmd &= sCtrlChar & "HC" & sHeaderText.Length.ToString & " " & sHeaderText

            sCmd &= sCtrlChar & "ML" & PFInit.MargL.ToString & " "      ' set left margin
            sCmd &= sCtrlChar & "MR" & PFInit.MargR.ToString & " "      ' right margin
            sCmd &= sCtrlChar & "MT" & PFInit.MargH.ToString & " "      ' top margin - add
            sCmd &= sCtrlChar & "MB0 "      ' bottom margin
            sCmd &= sCtrlChar & "HE "       '  end the header TD
        End If

        If sFooterLeft.Length > 0 Or sFooterRight.Length > 0 Then
            Dim sFtr As String
            sCmd &= sCtrlChar & "FI1 "     'add the footer
            If sFooterLeft.Length > 0 Then
                sFtr = sCtrlChar & "TP1 " & sCtrlChar & "ZS " & sFooterLeft
                sCmd &= sCtrlChar & "FL" & sFtr.Length.ToString & " " & sFtr
            End If
            If sFooterRight.Length > 0 Then
                sFtr = sCtrlChar & "TP1 " & sCtrlChar & "ZS " & sFooterRight
                sCmd &= sCtrlChar & "FR" & sFtr.Length.ToString & " " & sFtr
            End If

            sCmd &= sCtrlChar & "ML" & PFInit.MargL.ToString & " "      ' set left margin
            sCmd &= sCtrlChar & "MR" & PFInit.MargR.ToString & " "      ' right margin
            sCmd &= sCtrlChar & "MT" & PFInit.MargF.ToString & " "      ' set a top margin
            sCmd &= sCtrlChar & "MB0 "      ' bottom margin
            sCmd &= sCtrlChar & "FE "       'footer end
        End If

        sCmd &= sCtrlChar & "BT "
        sCmd &= sCtrlChar & "BP "       'begin printing
        sCmd &= sCtrlChar & "VP0 "      'do not print frores

L0: 'Continue from error
        On Error Resume Next
        PrintFileInitSimple = sCmd
        Exit Function

L1: 'Error Handler
        sCmd = ""
        Resume L0

    End Function
    Private Function oaTextDef(ByVal lTDNum As Integer, _
                                ByVal sFontName As String, _
                                    ByVal lFontSize As Integer, _
                                        ByVal bFontBold As Boolean, _
                                            ByVal bFontItalic As Boolean) As String

        Return PrintTextDef(New oaPrintFont() With {.FaceName = sFontName, .FontSize = lFontSize, .IsBold = bFontBold, .IsItalic = bFontItalic, .IsStrikeOut = False, .IsUnderline = False}, lTDNum)

    End Function
    Private Function PrintTextDef(oaFont As oaPrintFont, lTextDefNum As Integer) As String
        Dim sCtrlChar As String
        sCtrlChar = Convert.ToChar(27)         '27: "<Esc>" - ESC must precede every oa Control Characters...

        With oaFont
            PrintTextDef = .FaceName.Trim()
            PrintTextDef = sCtrlChar & "TI" & lTextDefNum.ToString & " " & sCtrlChar & "TF" & PrintTextDef.Length.ToString & " " & PrintTextDef
            PrintTextDef = PrintTextDef & sCtrlChar & "TS" & .FontSize.ToString & " "

            ' DEFAULT CHARACTERISTICS ARE INHERITED BY DEFAULT FROM THE PRINTER DEFINITIONS.
            ' If the font face, size, pitch, and the other typographic characteristics are same as in the
            ' printer (which are read from the Laser Controller's LOADCEL), you do not need to use the TF,
            ' TZ,TP,TS, and TC commands. Any attributes missing will be inherited by the LOADCEL values.

            ' If you don't define the style/weight then you are "normal" 

            If .IsBold Then PrintTextDef = PrintTextDef & sCtrlChar & "TB "     'bold
            If .IsItalic Then PrintTextDef = PrintTextDef & sCtrlChar & "TC "
        End With
    End Function

    Private Sub myKillFile(sFile As String)
        Try
            If Not String.IsNullOrEmpty(sFile) Then
                If File.Exists(sFile) Then File.Delete(sFile)
            End If
        Catch
        End Try
    End Sub
End Module
End Namespace
