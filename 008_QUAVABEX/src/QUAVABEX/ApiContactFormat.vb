' Builds a plain-text summary of one contact. FormatContactInfo appends the full name, then the
' company, addresses, phones, emails and web entries in that order, each block produced by the
' matching Api...Item formatter. Public and private notes follow only when their flags are set.
' Every block after the name ends with a blank line. Any exception stops the build, and the text
' gathered so far is returned.
Option Compare Binary
Option Explicit On
Option Infer On
Option Strict On

Imports DorvaZa.Contact

Namespace QUAVABEX

Public NotInheritable Class ApiContactFormat
    Public Shared Function FormatContactInfo(contact As EditGetResult, _
                                      Optional bIncludeAddressType As Boolean = False, _
                                      Optional bIncludeNotes As Boolean = False, _
                                      Optional bIncludeMyNotes As Boolean = False) As String

        Dim result As String = ""
        Try
            Dim s As String = ApiContactNameItem.FormatFull(contact.Name, True)

            If s.Length > 0 Then

                result &= s & Environment.NewLine
            End If

            Dim sCompany As String = ""
            If Not String.IsNullOrWhiteSpace(contact.Name.Company) Then
                sCompany = contact.Name.Company.Trim()
            End If

            s = ApiContactAddressItem.FormatAllItems(contact.Addresses, bIncludeAddressType, Nothing)
            ' The company is printed only when there is address text that does not already contain
            ' it, using a case-sensitive match. A contact with no addresses therefore gets no
            ' company line.
            If sCompany.Length > 0 AndAlso s.Length > 0 AndAlso
            Not s.Contains(sCompany) Then

                result &= sCompany & Environment.NewLine & Environment.NewLine
            End If

            If s.Length > 0 Then

                result &= s & Environment.NewLine & Environment.NewLine
            End If

            s = ApiContactPhoneItem.FormatAllItems(contact.Phones, Nothing)

            If s.Length > 0 Then

                result &= s & Environment.NewLine & Environment.NewLine
            End If

            s = ApiContactEmailItem.FormatAllItems(contact.Emails, Nothing)

            If s.Length > 0 Then

                result &= s & Environment.NewLine & Environment.NewLine
            End If

            s = ApiContactWebItem.FormatAllItems(contact.Webs, Nothing)

            If s.Length > 0 Then

                result &= s & Environment.NewLine & Environment.NewLine
            End If

            If bIncludeNotes Then

                ' Whitespace-only notes are skipped; other notes are trimmed and written under a
                ' header line.
                If Not String.IsNullOrWhiteSpace(contact.Notes) Then

                    result &= "*** Notes ***" & Environment.NewLine

                    result &= contact.Notes.Trim() & Environment.NewLine & Environment.NewLine
                End If
            End If

            If bIncludeMyNotes Then

                If Not String.IsNullOrWhiteSpace(contact.MyNotes) Then

                    result &= "*** My Notes ***" & Environment.NewLine

                    result &= contact.MyNotes.Trim() & Environment.NewLine & Environment.NewLine
                End If
            End If

        Catch ex As Exception

        End Try

        Return result
    End Function

End Class

End Namespace
