Namespace Utility
	''' <summary>
	''' Message boxes of the search-setting dialogs.
	''' </summary>
	Public Class MessageUtl

		Public Shared Sub Warning(ByVal owner As IWin32Window, ByVal message As String)
			MessageBox.Show(owner, message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
		End Sub
	End Class
End Namespace
