' Lets the user tick categories for a named contact: SetupForm loads the tree with preselected
' IDs, and after Save or Cancel hides the form, the caller reads DoSave and CheckedUniqueIDs.
Option Strict Off
Option Explicit On
Namespace QUAVABEX
Partial Public Class frmAddToCatsNet2
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' True only after Save succeeds; SetupForm and Cancel reset it to False.
	''' </summary>
	Public DoSave As Boolean
	Public Property CheckedUniqueIDs() As List(Of String) 'Unique IDs of selected categories
		Get
			Return _CheckedUniqueIDs
		End Get
		Set(ByVal Value As List(Of String))
			_CheckedUniqueIDs = Value
		End Set
	End Property
	Private _CheckedUniqueIDs As List(Of String)
	Public Function GetCheckedUniqueIDs() As List(Of String)
		' Reads the tree's live ticks, unlike CheckedUniqueIDs, which holds the list saved on
		' Save.
		Return rbCats1.GetCheckedList
	End Function
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		On Error Resume Next
		DoSave = False
		Me.Hide()
	End Sub
	Private Sub cmdClearAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClearAll.Click
		On Error Resume Next
		rbCats1.ClearAllCheckboxes()
	End Sub
	Private Sub cmdSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSave.Click
		Try
			' If this throws, DoSave stays unchanged and the form stays open showing the error.
			CheckedUniqueIDs = rbCats1.GetCheckedList
			DoSave = True
			Me.Hide()
		Catch ex As Exception
			MAIN1.oaMsgBox(Me, ex.ToString, "")
		End Try
	End Sub
	Public Sub SetupForm(ByVal contactname As String, ByVal sSelectedCatIDs As List(Of String), ByVal uCategoryCache As DorvaZa.CatCache.CacheListResult, ByVal bReloadTreeView As Boolean)
		On Error Resume Next
		DoSave = False
		Me.Icon = My.Resources.ico101
		lblName.Text = contactname
		With rbCats1
			.CatItems = uCategoryCache
			.LoadCats(False, False, True, True, sSelectedCatIDs, bReloadTreeView)
		End With
	End Sub
End Class
End Namespace
