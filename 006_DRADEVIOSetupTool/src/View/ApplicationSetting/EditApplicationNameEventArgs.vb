' Holds one application name string, which starts empty and is read or replaced through
' ApplicationName.
Namespace View.ApplicationSetting
Public Class EditApplicationNameEventArgs

	Dim name As String = ""

	Public Property ApplicationName() As String
		Get
			Return name
		End Get
		Set(ByVal Value As String)
			name = Value
		End Set
	End Property

End Class
End Namespace
