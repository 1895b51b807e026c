Namespace Utility.UIUtility
	''' <summary>
	''' Common look of the search-setting forms.
	''' </summary>
	Public Class CCommonUI

		''' <summary>Gives the form the system dialog font and keeps its tool tips showing.</summary>
		Public Shared Sub InitFormCommonUi(ByVal form As Form, ByVal toolTip As ToolTip)
			form.Font = SystemFonts.MessageBoxFont
			If toolTip IsNot Nothing Then toolTip.ShowAlways = True
		End Sub

		''' <summary>
		''' Gives the labels the form's font; the labels of required fields (requiredLabels, may be
		''' Nothing) are shown in bold.
		''' </summary>
		Public Shared Sub InitLabel(ByVal labels As Control(), ByVal requiredLabels As Control())
			For Each label As Control In labels
				label.Font = label.FindForm().Font
			Next
			If requiredLabels Is Nothing Then Return
			For Each label As Control In requiredLabels
				label.Font = New Font(label.Font, FontStyle.Bold)
			Next
		End Sub
	End Class
End Namespace
