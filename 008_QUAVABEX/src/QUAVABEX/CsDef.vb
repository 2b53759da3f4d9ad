Namespace QUAVABEX
''' <summary>
''' The prefixes of the contact field IDs (a table code and an underscore, e.g. "PNA_" & "First"),
''' the two field names that are built from constants, and the upper bound of the fixed search
''' field list.
''' </summary>
Public NotInheritable Class CsDef
    Private Sub New()
    End Sub

    Public Const CONTACT_NBR As String = "PNA_"
    Public Const ADDRESSES_NBR As String = "PAD_"
    Public Const PHONES_NBR As String = "PPH_"
    Public Const EMAILS_NBR As String = "PEM_"
    Public Const WEBS_NBR As String = "PWB_"
    Public Const NOTES_NBR As String = "PNT_"
    Public Const PNOTE_NBR As String = "PPN_"
    Public Const EXTRA_NBR As String = "PEX_"
    Public Const INTELS_NBR As String = "PKI_"
    Public Const LOG_NBR As String = "PLG_"
    Public Const DOCS_NBR As String = "PDL_"
    Public Const IREL_NBR As String = "PIR_"
    Public Const CCA_NBR As String = "PCA_"
    Public Const CSCUST_NBR As String = "PCS_"
    Public Const CSPOST_NBR As String = "Post"
    Public Const PCOMPANY_NBR As String = "Company"
    Public Const PSEARCH_FIELD_MAX As Integer = 50
End Class
End Namespace
