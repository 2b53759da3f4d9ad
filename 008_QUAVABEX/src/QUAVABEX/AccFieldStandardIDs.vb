' Looks up a fixed, braced GUID string for a field reference name through a single Select Case,
' keeping no state and calling nothing else. The class cannot be instantiated, so callers use only
' the shared function, and any unlisted name yields Nothing, which they must check before using
' the result.
Namespace QUAVABEX
Public NotInheritable Class AccFieldStandardIDs

    ''' <summary>
    ''' The private constructor blocks instantiation, because every member is Shared.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Maps fieldrefs to the corresponding standard guid
    ''' </summary>
    ''' <param name="sFieldID">contact data and capability how property fieldref</param>
    ''' <returns> a standard property set guid or null if not found in the set</returns>
    ''' <remarks>Capability fieldrefs are prefixed with the capability name</remarks>
    Public Shared Function ForEditPropertiesFieldToGuid(ByVal sFieldID As String) As String

        ' Each Case compares the whole id. A data id that carries an order suffix from
        ' CreateDataID, such as PPH_Type0, does not match and falls through to Case Else.
        Select Case sFieldID
            'contact data fields
            Case "PNA_Title"
                Return "{00000000-0000-0000-0000-200300000000}"

            Case "PNA_First"
                Return "{00000000-0000-0000-0000-200400000000}"

            Case "PNA_Middle"
                Return "{00000000-0000-0000-0000-200500000000}"

            Case "PNA_Last"
                Return "{00000000-0000-0000-0000-200600000000}"

            Case "PNA_Nickname"
                Return "{00000000-0000-0000-0000-200800000000}"

            Case "PNA_Post"
                Return "{00000000-0000-0000-0000-200700000000}"

            Case "PNA_Company"
                Return "{00000000-0000-0000-0000-200900000000}"

            Case "PAD_Type"
                Return "{00000000-0000-0000-0000-202000000000}"

            Case "PAD_Position"
                Return "{00000000-0000-0000-0000-202100000000}"

            Case "PAD_Company"
                Return "{00000000-0000-0000-0000-202300000000}"

            Case "PAD_Dept"
                Return "{00000000-0000-0000-0000-202200000000}"

            Case "PAD_StreetA"
                Return "{00000000-0000-0000-0000-202400000000}"

            Case "PAD_StreetB"
                Return "{00000000-0000-0000-0000-202500000000}"

            Case "PAD_City"
                Return "{00000000-0000-0000-0000-202600000000}"

            Case "PAD_State"
                Return "{00000000-0000-0000-0000-202700000000}"

            Case "PAD_Zip"
                Return "{00000000-0000-0000-0000-202800000000}"

            Case "PAD_Country"
                Return "{00000000-0000-0000-0000-202900000000}"

            Case "PAD_County"
                Return "{00000000-0000-0000-0000-203100000000}"

            Case "PPH_Type"
                Return "{00000000-0000-0000-0000-203200000000}"


            Case "PEM_Type"
                Return "{00000000-0000-0000-0000-203800000000}"


            Case "PWB_Type"
                Return "{00000000-0000-0000-0000-204100000000}"


            'capabilities how
            Case "PIR_Desc"
                ' This is the one capability entry; any other capability-prefixed name is not
                ' mapped and returns Nothing.
                Return "{00000000-0000-0000-0000-205100000000}"

            Case Else
                ' Also reached when sFieldID is Nothing, because VB string comparison treats
                ' Nothing like empty text and no Case equals it.
                Return Nothing

        End Select

    End Function
End Class
End Namespace
