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
	Private sheets As ArrayList
	Private sorter As ListViewItemComparer
#End Region

#Region "Property"
	''' <summary>
	''' The caller's ArrayList is stored by reference, not copied, so changes on either side are
	''' visible to both.
	''' </summary>
	Public Property TargetCoverSheetList() As ArrayList
		Get
			Return sheets
		End Get
		Set(ByVal value As ArrayList)
			sheets = value
		End Set
	End Property
#End Region

#Region "Initialize"
	Private Sub btnCancel_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel_Acs.Click
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
	End Sub

	Private Sub btnOk_Acs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk_Acs.Click
		' Setting DialogResult closes the dialog when it is shown with ShowDialog and returns OK
		' to the caller.
		Me.DialogResult = Windows.Forms.DialogResult.OK
	End Sub
#End Region

End Class
End Namespace
