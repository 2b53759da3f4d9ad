' Loads a website list into a combo box, or into a list box when no combo box is set, and restores
' a selection in it. It then fills a tree view or checked list box with fixed contact categories.
' LoadSearchWebsites targets the tree view and LoadEditWebsiteFolders targets the checked list
' box. Both run one private sequence: validate the controls, capture the current selection,
' repopulate the website list, reselect, then add the categories. WebsiteListAccessView and the
' controls must be assigned first. Results are 0 on success, or a negative code with
' ErrorDescription set.
Imports DorvaZa.EWebsite


Namespace QUAVABEX
	Public Class AccEMLoadSearchWebsitesApi

		' TreeView Version of the website folder list
		Const mcSearch_WebsiteContactLink As String = "WC"
		Dim tvWebsites As System.Windows.Forms.TreeView = Nothing
		' Combobox version of the website folder list
		Dim cboWebsites As System.Windows.Forms.ComboBox = Nothing
		' Listbox version of the website folder list
		Dim listWebsites As System.Windows.Forms.ListBox = Nothing
		' File Edit version of the website folder list
		Dim clbWebsites As System.Windows.Forms.CheckedListBox = Nothing
		''' <summary>
		''' When True, the tree view omits the Unsubscribes category; the checked list box adds it
		''' regardless.
		''' </summary>
		Dim mbExcludeUnsubscribes As Boolean = False

		Dim _ErrorDescription As String
		Public Property ErrorDescription() As String
			Get
				Return _ErrorDescription
			End Get
			Set(ByVal value As String)
				_ErrorDescription = value
			End Set
		End Property

		Sub New()
			tvWebsites = Nothing
			cboWebsites = Nothing
			listWebsites = Nothing
			mbExcludeUnsubscribes = False
		End Sub

		''' <summary>
		''' Source rows for the website list; each supplies Name, WebsiteID and IsHidden, and hidden
		''' rows are skipped when the list is filled.
		''' </summary>
		Private _WebsiteListAccessView As System.Collections.Generic.List(Of ListItem)
		Public Property WebsiteListAccessView() As System.Collections.Generic.List(Of ListItem)
			Get
				Return _WebsiteListAccessView
			End Get
			Set(ByVal value As System.Collections.Generic.List(Of ListItem))
				_WebsiteListAccessView = value
			End Set
		End Property




		Public Property TreeViewWebsites() As System.Windows.Forms.TreeView
			Get
				Return tvWebsites
			End Get
			Set(ByVal theTreeView As System.Windows.Forms.TreeView)
				tvWebsites = theTreeView
			End Set
		End Property
		Public Property CheckedListBoxWebsites() As System.Windows.Forms.CheckedListBox
			Get
				Return clbWebsites
			End Get
			Set(ByVal theCheckedListBox As System.Windows.Forms.CheckedListBox)
				clbWebsites = theCheckedListBox
			End Set
		End Property

		Public Property ComboWebsites() As System.Windows.Forms.ComboBox
			Get
				Return cboWebsites
			End Get
			Set(ByVal theComboBox As System.Windows.Forms.ComboBox)
				cboWebsites = theComboBox
			End Set
		End Property

		Public Property ListBoxWebsites() As System.Windows.Forms.ListBox
			Get
				Return listWebsites
			End Get
			Set(ByVal theListBox As System.Windows.Forms.ListBox)
				listWebsites = theListBox
			End Set
		End Property

		Public Property ExcludeUnsubscribes() As Boolean
			Get
				Return mbExcludeUnsubscribes
			End Get
			Set(ByVal pbValue As Boolean)
				mbExcludeUnsubscribes = pbValue
			End Set
		End Property

		Public Function LoadSearchWebsites(ByVal bReload As Boolean, Optional ByVal sDefaultID As String = "") As Integer
			LoadSearchWebsites = myLoadSearchWebsites1(bReload, sDefaultID, True, False)
		End Function

		Public Function LoadEditWebsiteFolders(ByVal bReload As Boolean, Optional ByVal sDefaultID As String = "") As Integer
			LoadEditWebsiteFolders = myLoadSearchWebsites1(bReload, sDefaultID, False, True)
		End Function
		Private Function myLoadSearchWebsites1(ByVal bReload As Boolean, ByVal sDefaultID As String, ByVal bLoadTreeview As Boolean, ByVal bLoadCheckedListBox As Boolean) As Integer

			Try

				' The checks run in this order, so a missing target control returns -815 even when
				' the combo and list box are also both missing (-816).
				If bLoadTreeview AndAlso tvWebsites Is Nothing Then
					ErrorDescription = "Unable to load the search Websites. TreeViewWebsites is not set."
					Return -815
				End If
				If bLoadCheckedListBox AndAlso clbWebsites Is Nothing Then
					ErrorDescription = "Unable to load the search Websites. CheckedListBoxWebsites is not set."
					Return -815
				End If
				' When both are set, the combo box is used throughout and the list box is ignored.
				If cboWebsites Is Nothing AndAlso listWebsites Is Nothing Then
					ErrorDescription = "Unable to load the search Websites. ComboWebsites or ListBoxWebsites must be set."
					Return -816
				End If

				' With no ID passed, the current selection's ItemKey is kept so a reload reselects
				' the same website; the cast expects AccListBoxItem, the type this class adds.
				If String.IsNullOrEmpty(sDefaultID) Then
					If cboWebsites IsNot Nothing Then
						If cboWebsites.SelectedItem IsNot Nothing Then
							sDefaultID = (CType(cboWebsites.SelectedItem, AccListBoxItem)).ItemKey
						Else
							sDefaultID = ""
						End If
					Else
						If listWebsites.SelectedItem IsNot Nothing Then
							sDefaultID = (CType(listWebsites.SelectedItem, AccListBoxItem)).ItemKey
						Else
							sDefaultID = ""
						End If
					End If
				End If

				If cboWebsites IsNot Nothing Then
					' Without bReload, a non-empty list is left as it is and only the selection is
					' reapplied.
					If bReload OrElse cboWebsites.Items.Count <= 0 Then
						With cboWebsites.Items
							.Clear()
							' If WebsiteListAccessView is Nothing, this loop throws and the catch
							' returns -654.
							For Each itm In WebsiteListAccessView
								If Not itm.IsHidden Then
									.Add(New AccListBoxItem(itm.Name, 0, itm.WebsiteID))
								End If
							Next
						End With
					End If
				Else
					If bReload OrElse listWebsites.Items.Count <= 0 Then
						With listWebsites.Items
							.Clear()
							For Each itm In WebsiteListAccessView
								If Not itm.IsHidden Then
									.Add(New AccListBoxItem(itm.Name, 0, itm.WebsiteID))
								End If
							Next
						End With
					End If
				End If

				' The selection is applied before the categories load, and any nonzero code stops
				' the sequence there.
				Dim iRet = mySetDefaultSelection(sDefaultID)
				If iRet <> 0 Then Return iRet

				If bLoadTreeview Then
					iRet = myLoadFolders_Treeview()
					If iRet <> 0 Then Return iRet
				End If
				If bLoadCheckedListBox Then
					iRet = myLoadFolders_CheckedListBox()
					If iRet <> 0 Then Return iRet
				End If


				Return 0
			Catch ex As Exception
				ErrorDescription = "Error in myLoadSearchWebsites1:" + ex.ToString
				Return -654
			End Try
		End Function

		Private Function mySetDefaultSelection(ByVal sDefaultID As String) As Integer
			Try
				' An ID not reported as found in WebsiteListAccessView is cleared, which makes the
				' loop below pick the first item.
				If Not ApiEWebsiteList.IsWebsiteIDFound(WebsiteListAccessView, sDefaultID) Then
					sDefaultID = ""
				End If

				' Success yields the Integer default 0, since the Try block ends without a Return.
				Dim cboItem As AccListBoxItem
				If cboWebsites IsNot Nothing Then
					If cboWebsites.Items.Count > 0 Then
						For Each cboItem In cboWebsites.Items
							' A blank ID matches the first item visited: with sites X and Y shown
							' and an ID of "", the combo box selects X.
							If cboItem.ItemKey = sDefaultID OrElse sDefaultID.Length = 0 Then
								cboWebsites.SelectedItem = cboItem
								Exit For
							End If
						Next
					End If
				Else
					If listWebsites IsNot Nothing Then
						If listWebsites.Items.Count > 0 Then
							For Each cboItem In listWebsites.Items
								If cboItem.ItemKey = sDefaultID OrElse sDefaultID.Length = 0 Then
									listWebsites.SelectedItem = cboItem
									Exit For
								End If
							Next
						End If
                    End If
                End If

            Catch ex As Exception
				ErrorDescription = "Error in mySetDefaultSelection:" + ex.ToString
				Return -654
			End Try
		End Function

		''' <summary>
		''' Lets callers recognise category keys, which are this prefix followed by a digit, such as
		''' "WC1" for Subscribes.
		''' </summary>
		Public ReadOnly Property FolderPrefix() As String
			Get
				Return mcSearch_WebsiteContactLink
			End Get
		End Property

		Private Function myLoadFolders_Treeview() As Integer
			Try
				With tvWebsites.Nodes
					Dim bCanContinue As Boolean = True
					' An empty website list clears the categories as well, so categories appear
					' only when at least one website is listed.
					If cboWebsites IsNot Nothing Then
						If cboWebsites.Items.Count = 0 Then
							.Clear()
							bCanContinue = False
						End If
					Else
						If listWebsites.Items.Count = 0 Then
							.Clear()
							bCanContinue = False
						End If
					End If
					' Categories are added only to an empty tree, so an existing set survives a
					' reload. The digits are not sequential: Referrals is "WC5" and Referral
					' Sources is "WC4", so match by key, not by position.
					If bCanContinue AndAlso tvWebsites.Nodes.Count = 0 Then
						.Add(mcSearch_WebsiteContactLink & "1", "Subscribes")
						If Not mbExcludeUnsubscribes Then .Add(mcSearch_WebsiteContactLink & "2", "Unsubscribes")
						.Add(mcSearch_WebsiteContactLink & "5", "Referrals")
						.Add(mcSearch_WebsiteContactLink & "4", "Referral Sources")
						.Add(mcSearch_WebsiteContactLink & "9", "No Email Address")
						.Add(mcSearch_WebsiteContactLink & "7", "Bad Email Address")
						.Add(mcSearch_WebsiteContactLink & "8", "Bounced Email")
					End If
				End With
				Return 0
			Catch ex As Exception
				ErrorDescription = "Error in myLoadFolders:" + ex.ToString
				Return -654
			End Try
		End Function

		''' <summary>
		''' Mirrors the tree view version, but here each key is the AccListBoxItem's third
		''' constructor argument and Unsubscribes is always included.
		''' </summary>
		Private Function myLoadFolders_CheckedListBox() As Integer
			Try
				With clbWebsites.Items
					Dim bCanContinue As Boolean = True

					If cboWebsites IsNot Nothing Then
						If cboWebsites.Items.Count = 0 Then
							.Clear()
							bCanContinue = False
						End If
					Else
						If listWebsites.Items.Count = 0 Then
							.Clear()
							bCanContinue = False
						End If
					End If
					' Only an empty box is filled, so existing items and their check states are
					' kept across reloads.
					If bCanContinue AndAlso clbWebsites.Items.Count = 0 Then
						.Add(New AccListBoxItem("Subscribes", 0, mcSearch_WebsiteContactLink & "1"))
						.Add(New AccListBoxItem("Unsubscribes", 0, mcSearch_WebsiteContactLink & "2"))
						.Add(New AccListBoxItem("Referrals", 0, mcSearch_WebsiteContactLink & "5"))
						.Add(New AccListBoxItem("Referral Sources", 0, mcSearch_WebsiteContactLink & "4"))
						.Add(New AccListBoxItem("No Email Address", 0, mcSearch_WebsiteContactLink & "9"))
						.Add(New AccListBoxItem("Bad Email Address", 0, mcSearch_WebsiteContactLink & "7"))
						.Add(New AccListBoxItem("Bounced Email", 0, mcSearch_WebsiteContactLink & "8"))
					End If
				End With
				Return 0
			Catch ex As Exception
				ErrorDescription = "Error in myLoadFolders:" + ex.ToString
				Return -654
			End Try
		End Function

	End Class

End Namespace
