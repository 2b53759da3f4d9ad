Namespace QUAVABEX
''' <summary>
''' Holds what the mail-to items share: the ItemID of the item that opens the desktop's default
''' mail program, which GetDefaultItem falls back to.
''' </summary>
Public MustInherit Class AccPBMailtoItemBase
    Protected Const mcItemIDForWindowsDefault As String = "windowsdefault"
End Class

''' <summary>
''' One way of starting an e-mail: the command and the parts that put addresses into its To, CC and
''' BCC lists. An item with no MailCommand only copies the addresses to the clipboard.
''' </summary>
Public Class AccPBMailtoItem
    Inherits AccPBMailtoItemBase

    Public Property ItemID As String = ""
    Public Property Name As String = ""
    Public Property Domain As String = ""
    Public Property MailCommand As String = ""
    Public Property Separator As String = ";"
    Public Property SubcommandTo As String = ""
    Public Property SubcommandCC As String = ""
    Public Property SubcommandBCC As String = ""

    Public ReadOnly Property SupportsCC As Boolean
        Get
            Return Not String.IsNullOrEmpty(SubcommandCC)
        End Get
    End Property

    Public ReadOnly Property SupportsBCC As Boolean
        Get
            Return Not String.IsNullOrEmpty(SubcommandBCC)
        End Get
    End Property

    Public ReadOnly Property IsCopyToClipboard As Boolean
        Get
            Return String.IsNullOrWhiteSpace(MailCommand)
        End Get
    End Property

    ''' <summary>
    ''' The command followed by each list that is not empty, each after its subcommand.
    ''' </summary>
    Public Function MailtoCommand(ByVal sTo As String, Optional ByVal sCC As String = "", Optional ByVal sBCC As String = "") As String
        Dim s As String = If(MailCommand, "")
        If Not String.IsNullOrEmpty(sTo) Then s &= SubcommandTo & sTo
        If Not String.IsNullOrEmpty(sCC) Then s &= SubcommandCC & sCC
        If Not String.IsNullOrEmpty(sBCC) Then s &= SubcommandBCC & sBCC
        Return s
    End Function

    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class
End Namespace
