' Builds the fixed list of target fields that an import column can be mapped to, each with an ID
' string and a display name.
Namespace QUAVABEX.Import
    ''' <summary>
    ''' One choice in the field list: FieldID is the string stored for the mapping, and FieldName is
    ''' the text shown.
    ''' </summary>
    Public Class ImportFieldListItem
        Public Property FieldID As String
        Public Property FieldName As String
        Public Sub New(id As String, name As String)
            FieldID = id
            FieldName = name
        End Sub
        ''' <summary>
        ''' Index 0 keeps the bare ID, and a higher index appends ":index", matching
        ''' CreateFieldIndex. The name always gets a 1-based number, so ("Phone_Type", "Phone Type",
        ''' 0) gives "Phone_Type" and "Phone Type #1", and index 2 gives "Phone_Type:2" and "Phone
        ''' Type #3".
        ''' </summary>
        Public Sub New(id As String, name As String, index As Integer)
            If index <= 0 Then
                FieldID = id
            Else
                FieldID = (id + ":" + index.ToString())
            End If
            FieldName = (name + " #" + (index + 1).ToString())
        End Sub
    End Class
    Public NotInheritable Class ImportFieldListCreator
        Private Sub New()
        End Sub
        ''' <summary>
        ''' Returns a new list on each call, in a fixed order: 10 name fields, 4 address slots of 13
        ''' fields (52), 15 phone slots of 9 fields (135), 4 email and 4 website slots of 2 fields
        ''' each (16), then notes, personal notes and category. That makes 216 items.
        ''' </summary>
        Public Shared Function CreateList() As List(Of ImportFieldListItem)
            Dim items As List(Of ImportFieldListItem) = New List(Of ImportFieldListItem)()
            items.Add(New ImportFieldListItem("Name_Title", "Title (Mr.)"))
            items.Add(New ImportFieldListItem("Name_First", "First Name"))
            items.Add(New ImportFieldListItem("Name_Middle", "Middle Name"))
            items.Add(New ImportFieldListItem("Name_Last", "Last Name"))
            items.Add(New ImportFieldListItem("Name_Post", "Post (Ph.D.)"))
            items.Add(New ImportFieldListItem("Name_Nickname", "Nickname"))
            items.Add(New ImportFieldListItem("Name_Company", "Company Listing"))
            items.Add(New ImportFieldListItem("Name_LF", "Last, First"))
            items.Add(New ImportFieldListItem("Name_FL", "First Last"))
            items.Add(New ImportFieldListItem("Name_Full", "Full Name"))
            ' Indexes 0 to 3 give four address slots, and the first slot uses the bare IDs such as
            ' "Address_City".
            For index As Integer = 0 To 3
                items.Add(New ImportFieldListItem("Address_Type", "Address Type", index))
                items.Add(New ImportFieldListItem("Address_Position", "Address Position", index))
                items.Add(New ImportFieldListItem("Address_Company", "Address Company", index))
                items.Add(New ImportFieldListItem("Address_Dept", "Address Dept", index))
                items.Add(New ImportFieldListItem("Address_StreetA", "Address StreetA", index))
                items.Add(New ImportFieldListItem("Address_StreetB", "Address StreetB", index))
                items.Add(New ImportFieldListItem("Address_City", "Address City", index))
                items.Add(New ImportFieldListItem("Address_State", "Address State", index))
                items.Add(New ImportFieldListItem("Address_Zip", "Address Zip", index))
                items.Add(New ImportFieldListItem("Address_Country", "Address Country", index))
                items.Add(New ImportFieldListItem("Address_County", "Address County", index))
                items.Add(New ImportFieldListItem("Address_CityAndState", "City, State", index))
                items.Add(New ImportFieldListItem("Address_CityStateAndZip", "City, State Zip", index))
            Next
            ' Fifteen phone slots, "Phone_Type" through "Phone_Type:14", shown as #1 to #15.
            For index As Integer = 0 To 14
                items.Add(New ImportFieldListItem("Phone_PhoneFull", "Full Phone", index))
                items.Add(New ImportFieldListItem("Phone_Type", "Phone Type", index))
                items.Add(New ImportFieldListItem("Phone_Country", "Phone Country Code", index))
                items.Add(New ImportFieldListItem("Phone_AreaCode", "Phone Area Code", index))
                items.Add(New ImportFieldListItem("Phone_Number", "Phone Number (7 digits)", index))
                items.Add(New ImportFieldListItem("Phone_Ext", "Phone Ext", index))
                items.Add(New ImportFieldListItem("Phone_PhoneAreaNumber", "Phone Area-Number", index))
                items.Add(New ImportFieldListItem("Phone_PhoneAreaParenNumber", "Phone (Area) Number", index))
                items.Add(New ImportFieldListItem("Phone_Phone10Digits", "10 Digit Phone", index))
            Next
            ' Four email slots, each pairing a type with an address under the same index.
            For index As Integer = 0 To 3
                items.Add(New ImportFieldListItem("Email_Type", "Email Type", index))
                items.Add(New ImportFieldListItem("Email_Address", "Email ", index))
            Next
            ' Four website slots, built the same way as the email slots.
            For index As Integer = 0 To 3
                items.Add(New ImportFieldListItem("Web_Type", "Website Type", index))
                items.Add(New ImportFieldListItem("Web_Address", "Website ", index))
            Next
            ' The last three fields have a single slot each, so they use the two-argument
            ' constructor and carry no index or number.
            items.Add(New ImportFieldListItem("Notes_Full", "Notes"))
            items.Add(New ImportFieldListItem("MyNotes_Full", "Personal Notes"))
            items.Add(New ImportFieldListItem("Cat_Name", "Category"))
            Return items
        End Function
    End Class
End Namespace
