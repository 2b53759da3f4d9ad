' Defines the INI file names, section names and option keys for document-format settings, along
' with the enums these settings use. Each enum has a pair of Min/Max constants. Other classes test
' incoming values against those bounds before accepting them, so the bounds must match the enum
' members.
Namespace QUAVABEX

#Region "Module_CreateDocumentFormats: AccMenuConstants"
Public NotInheritable Class AccMenuConstants

	Public Const OA_OFFICEA_INI As String = "OFFICEA.INI"

#Region "Dldattr.bas: DocLabel and DocForm Type Enums & Constants "
	'Created for v2.3 -

	Public Const OA_INI_MAIN As String = "Office Accelerator"
	Public Const CustomFieldsMin As Integer = 8
	Public Const CustomFieldsMax As Integer = 160

	''' <summary>
	''' The negative members sit below Letter, so the range check against DocFormatType_Min and
	''' DocFormatType_Max admits Disabled and Invalid as well as the five real formats.
	''' </summary>
	Public Enum DocFormatType_Enum
		Disabled = -2
		Invalid = -1
		Letter = 0
		Envelope = 1
		Form = 2
		Label = 3
		Report = 4
	End Enum

	''' <summary>
	''' If a member is added after Report, DocFormatType_Max must be raised too. Otherwise
	''' AccMenuCreateDocFormatSettings.DocFormatType silently ignores the new value.
	''' </summary>
	Public Const DocFormatType_Min As Integer = -2
	Public Const DocFormatType_Max As Integer = 4

	''' <summary>
	''' Only the two values 0 and 1 pass the range check in
	''' AccMenuCreateDocFormatSettings.WordProcessor.
	''' </summary>
	Public Enum WordProcessor_Enum
		MSWord = 0
		WordPerfect = 1
	End Enum

	Public Const WordProcessor_Min As Integer = 0
	Public Const WordProcessor_Max As Integer = 1


	''' <summary>
	''' Unlike DocFormatType_Enum, the Min here is -1, so Invalid is the only value allowed below
	''' Comma.
	''' </summary>
	Public Enum DataFileFormat_Enum
		Invalid = -1
		Comma = 0
		Tab = 1
		WP60 = 2
		RTF = 3
	End Enum

	Public Const DataFileFormat_Min As Integer = -1
	Public Const DataFileFormat_Max As Integer = 3

	''' <summary>
	''' The bounds below span all four members, 0 through 3.
	''' </summary>
	Public Enum SendOutputTo_Enum
		Document = 0
		DefaultPrinter = 1
		OtherPrinter = 2
		Email = 3
	End Enum

	Public Const SendOutputTo_Min As Integer = 0
	Public Const SendOutputTo_Max As Integer = 3
#End Region


	''' <summary>
	''' These are separate INI files, one for each word processor, besides OFFICEA.INI above.
	''' </summary>
	Public Const OA_WORD6_INI As String = "OAWORD6.INI"
	Public Const OA_WORDPERFECT_INI As String = "OAWP60.INI"
	''' <summary>
	''' SetSavedParams picks one of these as the section for the Letter, Envelope, Label, Form or
	''' Report format types.
	''' </summary>
	Public Const OA_INI_ENVELOPE As String = "OA_ENVELOPE"
	Public Const OA_INI_LABEL As String = "OA_LABEL"
	Public Const OA_INI_LETTER As String = "OA_LETTER"
	Public Const OA_INI_FORM As String = "OA_FORM"
	Public Const OA_INI_FAX As String = "OA_FAX"
	Public Const OA_INI_REPORT As String = "OA_REPORT"
	''' <summary>
	''' The key values fall into groups by a leading lowercase letter: x, p, w or d.
	''' </summary>
	Public Const OA_EXT_QUICK As String = "xQUICK"
	Public Const OA_EXT_MULTIPLE As String = "xMULTIPLE"
	Public Const OA_EXT_CREATE As String = "xCREATE"
	Public Const OA_PROP_PRINTEMAIL As String = "pEMAILPRINT"
	Public Const OA_PROP_PRINTEMAILSUBJECT As String = "pEMAILSUBJECT"
	Public Const OA_PROP_PRINTEMAILATT As String = "pEMAILATT"
	Public Const OA_PROP_NoPrinterAny As String = "pNOPRINTERANY"
	Public Const OA_PROP_NoPrinterDefault As String = "pNOPRINTERDEFAULT"
	Public Const OA_PROP_NoPrinterOther As String = "pNOPRINTEROTHER"
	Public Const OA_WP_ISWORDPERFECT As String = "wWP60"
	Public Const OA_WP_ISMSWORD As String = "wMSWORD6"
	Public Const OA_DATA_COMMASEP As String = "dCOMMA"
	Public Const OA_DATA_TABSEP As String = "dTAB"
	Public Const OA_DATA_WP60 As String = "dWP60"
	Public Const OA_DATA_RTF As String = "dRTF"   ' only for MSword documents

	Public Const OA_PROP_NOECON As String = "pNOECON"
	Public Const OA_PROP_ECONNOAFTER As String = "pECONNOAFTER"
	Public Const OA_PROP_MERGEDOC As String = "pMERGEDOC"
	Public Const OA_PROP_MERGEPRINTER As String = "pMERGEPRINTER"
	Public Const OA_PROP_MERGEEMAIL As String = "pMERGEEMAIL"

	Public Const OA_PROP_ECONBEFORE As String = "pECONBEFORE"
	Public Const OA_PROP_ECONAFTER As String = "pECONAFTER"
	Public Const OA_PROP_ECONFIRST As String = "pECONFIRST"
	Public Const OA_PROP_ECONLAST As String = "pECONLAST"

End Class
#End Region
End Namespace
