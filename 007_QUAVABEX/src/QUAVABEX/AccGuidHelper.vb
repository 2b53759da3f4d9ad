' Creates, checks and reformats GUID text in the four .NET layouts N, D, B and P, and all
' generated or reformatted text is uppercase. Validation checks the length expected for the chosen
' layout and parses with the Guid constructor. It then requires the parsed value, written back in
' that layout, to equal the input ignoring case, so only text exactly in the requested layout
' passes. IsValidGuidAny and ConvertGuidFormat are built on IsValidGuid. The comparison helpers
' match only the exact uppercase braced text.
Namespace QUAVABEX
Public Class AccGuidHelper
    ''' <summary>
    ''' AccNetCacheUser tests this same literal directly, so the two must change together. The Fixed
    ''' variants are the same values wrapped in single quotes.
    ''' </summary>
    Public Const NoOwnerUid As String = "{00000000-0000-0000-0000-000000000100}"
    Public Const NoOwnerUidFixed As String = "'" & "{00000000-0000-0000-0000-000000000100}" & "'"
    Public Const NullGuid As String = "{00000000-0000-0000-0000-000000000000}"
    Public Const NullGuidFixed As String = "'" & "{00000000-0000-0000-0000-000000000000}" & "'"
    ''' <summary>
    ''' Expected text lengths per layout: B and P have 32 hex digits, 4 dashes and 2 enclosing
    ''' characters (38), D has no enclosers (36), and N has digits only (32).
    ''' </summary>
    Public Const GuidLength As Integer = 38
    Public Const GuidLengthB As Integer = 38
    Public Const GuidLengthP As Integer = 38
    Public Const GuidLengthD As Integer = 36
    Public Const GuidLengthN As Integer = 32
    Public Const NullGuidB As String = "{00000000-0000-0000-0000-000000000000}"
    Public Const NullGuidP As String = "(00000000-0000-0000-0000-000000000000)"
    Public Const NullGuidD As String = "00000000-0000-0000-0000-000000000000"
    Public Const NullGuidN As String = "00000000000000000000000000000000"

    ''' <summary>
    ''' String.Equals is ordinal and case-sensitive, so a lowercase or unbraced form of the same id
    ''' returns False, and so does Nothing.
    ''' </summary>
    Public Shared Function IsNoOwnerUid(sGuid As String) As Boolean
        Return NoOwnerUid.Equals(sGuid)
    End Function

    Public Shared Function IsNullGuid(sGuid As String) As Boolean
        Return NullGuidB.Equals(sGuid)
    End Function

    ''' <summary>
    ''' Only the letters listed in the Case pick a layout; any other value falls through to the
    ''' parameterless ToString, which gives the dashed D form.
    ''' </summary>
    Public Shared Function CreateGUID(Optional sFormat As String = "B") As String
        On Error Resume Next
        Select Case sFormat
            Case "N", "D", "B", "P"
                Return Guid.NewGuid.ToString(sFormat).ToUpper
            Case Else
                Return Guid.NewGuid.ToString.ToUpper
        End Select
    End Function

    Public Shared Function CreateGUIDdigits() As String
        On Error Resume Next
        Return Guid.NewGuid.ToString("N").ToUpper
    End Function

    Public Shared Function IsValidGuidAndNotNullGuid(sGUID As String, Optional sFormat As String = "B") As Boolean
        Dim bOK As Boolean = False
        Try
            If Not String.IsNullOrWhiteSpace(sGUID) Then
                Dim iLen As Integer = GuidLength
                Dim sNull As String = NullGuidB
                ' A format argument that is not exactly one character, or is a letter other than
                ' N, D or P, becomes B; lowercase n, d and p are accepted after ToUpper. Example:
                ' sFormat "d" gives iLen 36 and compares against the dashed null constant.
                If sFormat <> "B" Then
                    If sFormat.Length <> 1 Then
                        sFormat = "B"
                    Else
                        sFormat = sFormat.ToUpper
                        Dim iFormat As Integer = "NDP".IndexOf(sFormat)
                        Select Case iFormat
                            Case -1
                                sFormat = "B"
                            Case 0
                                iLen = GuidLengthN
                                sNull = NullGuidN
                            Case 1
                                iLen = GuidLengthD
                                sNull = NullGuidD
                            Case 2
                                iLen = GuidLengthP
                                sNull = NullGuidP
                        End Select
                    End If
                End If
                ' Length is checked before parsing, so a value in a different layout fails here;
                ' for example, a 38-character braced value tested as D fails.
                If sGUID.Length = iLen Then
                    If sGUID <> sNull Then
                        Dim gd As New Guid(sGUID)
                        ' The Guid constructor accepts several layouts and throws on bad text,
                        ' which the Catch turns into False. The round-trip comparison is what ties
                        ' the result to the requested layout.
                        If gd.ToString(sFormat).ToUpper = sGUID.ToUpper Then
                            bOK = True
                        End If
                        gd = Nothing
                    End If
                End If
            End If
        Catch ex As Exception
            bOK = False
        End Try
        Return bOK
    End Function

    Public Shared Function IsValidGuid(sGUID As String, Optional sFormat As String = "B") As Boolean
        Dim bOK As Boolean
        Try
            If Not String.IsNullOrWhiteSpace(sGUID) Then
                Dim iLen As Integer = GuidLength
                If sFormat <> "B" Then
                    If sFormat.Length <> 1 Then
                        sFormat = "B"
                    Else
                        sFormat = sFormat.ToUpper
                        Dim iFormat As Integer = "NDP".IndexOf(sFormat)
                        Select Case iFormat
                            Case -1
                                sFormat = "B"
                            Case 0
                                iLen = GuidLengthN
                            Case 1
                                iLen = GuidLengthD
                            Case 2
                                iLen = GuidLengthP
                        End Select
                    End If
                End If
                If sGUID.Length = iLen Then
                    Dim gd As New Guid(sGUID)
                    If gd.ToString(sFormat).ToUpper = sGUID.ToUpper Then
                        bOK = True
                    End If
                    gd = Nothing
                End If
            End If
        Catch ex As Exception
            bOK = False
        End Try
        Return bOK
    End Function

    Public Shared Function IsValidGuidAny(sGuid As String) As Boolean
        Dim bOK As Boolean = False
        Try
            If Not String.IsNullOrWhiteSpace(sGuid) Then
                bOK = IsValidGuid(sGuid, "B")
                If Not bOK Then
                    bOK = IsValidGuid(sGuid, "N")
                End If
                If Not bOK Then
                    bOK = IsValidGuid(sGuid, "D")
                End If
                If Not bOK Then
                    bOK = IsValidGuid(sGuid, "P")
                End If
            End If
        Catch ex As Exception
            bOK = False
        End Try
        Return bOK
    End Function

    ''' <summary>
    ''' Returns "" for blank input. It returns the input unchanged when it is not valid in its
    ''' detected layout, when it is already in the target layout (keeping its original case), or
    ''' when anything throws. Example: a 36-character dashed value with target "N" comes back as 32
    ''' uppercase hex digits.
    ''' </summary>
    Public Shared Function ConvertGuidFormat(sGuid As String, Optional sToFormat As String = "B") As String
        Dim sReturnG = sGuid
        Try
            If String.IsNullOrWhiteSpace(sGuid) Then
                sReturnG = ""
            Else
                Dim sFromFormat As String = ""
                If sToFormat <> "B" Then
                    If sToFormat.Length <> 1 Then
                        sToFormat = "B"
                    Else
                        sToFormat = sToFormat.ToUpper
                        If "NDP".IndexOf(sToFormat) < 0 Then
                            sToFormat = "B"
                        End If
                    End If
                End If
                ' The source layout is guessed from punctuation in this order: a closing brace
                ' means B, a closing parenthesis P, a dash D, otherwise N. IsValidGuid then
                ' confirms the guess.
                If sGuid.IndexOf("}") > 0 Then
                    sFromFormat = "B"
                ElseIf sGuid.IndexOf(")") > 0 Then
                    sFromFormat = "P"
                ElseIf sGuid.IndexOf("-") > 0 Then
                    sFromFormat = "D"
                Else
                    sFromFormat = "N"
                End If
                If IsValidGuid(sGuid, sFromFormat) Then
                    If sFromFormat <> sToFormat Then
                        Dim gd As New Guid(sGuid)
                        sReturnG = gd.ToString(sToFormat).ToUpper
                        gd = Nothing
                    End If
                End If
            End If
        Catch
        End Try
        Return sReturnG
    End Function

End Class
End Namespace
