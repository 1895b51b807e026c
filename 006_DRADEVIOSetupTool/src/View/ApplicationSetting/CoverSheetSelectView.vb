' A dialog that lists the cover sheets from TargetCoverSheetList with numbers, so the user can
' pick one. The list must be assigned before the form loads, because Load reads it to fill the
' rows. The caller then reads the DialogResult set by OK or Cancel and, on OK, takes
' SelectedCoverSheet.
Imports DRADEVIO.Framework.Utilities

Namespace View.ApplicationSetting
Public Class CoverSheetSelectView
	Inherits BaseForm

	Public Sub New()
		InitializeComponent()
		AddHandler Me.Load, AddressOf CoverSheetSelectView_Load
		AddHandler Me.lklHelp_Acs.LinkClicked, AddressOf lklHelp_Acs_LinkClicked
	End Sub

#Region "Field"
	''' <summary>
	''' Must be non-Nothing before Load, or the fill loop cannot read its Count.
	''' </summary>
	Private sheets As ArrayList
	Private sorter As ListViewItemComparer
#End Region

#Region "Property"
	Public Property TargetCoverSheetList() As ArrayList
		Get
			Return sheets
		End Get
		Set(ByVal value As ArrayList)
			sheets = value
		End Set
	End Property
#End Region

	''' <summary>
	''' 一覧で選ばれているカバーシート（選ばれていない場合は Nothing）
	''' </summary>
	Public ReadOnly Property SelectedCoverSheet() As String
		Get
			If lvwCoverSheetList_No.SelectedItems.Count = 0 Then
				Return Nothing
			End If
			' Column 0 holds the row number, so the sheet name is read from column 1.
			Return lvwCoverSheetList_No.SelectedItems(0).SubItems(1).Text
		End Get
	End Property

#Region "Initialize"
	''' <summary>
	''' カバーシートの一覧を番号付きで表示する
	''' </summary>
	Private Sub CoverSheetSelectView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim lvi As ListViewItem
		setListViewColumnResource(lvwCoverSheetList_No)
		lvwCoverSheetList_No.Items.Clear()
		For i As Integer = 0 To sheets.Count - 1
			' Rows are numbered from 1: for the list {"A", "B"}, the rows are "1 | A" and "2 | B".
			lvi = New ListViewItem((i + 1).ToString())
			lvi.SubItems.Add(CStr(sheets(i)))
			lvwCoverSheetList_No.Items.Add(lvi)
		Next
		If lvwCoverSheetList_No.Items.Count > 0 Then
			' Pre-selecting the first row means OK returns a sheet whenever the list is not empty.
			lvwCoverSheetList_No.Items(0).Selected = True
		End If
	End Sub

	Private Sub lklHelp_Acs_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
		showHelp(HelpProvider1)
	End Sub
	Private Sub btnCancel_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel_Acs.Click
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
	End Sub

	Private Sub btnOk_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk_Acs.Click
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub
#End Region

End Class
End Namespace
