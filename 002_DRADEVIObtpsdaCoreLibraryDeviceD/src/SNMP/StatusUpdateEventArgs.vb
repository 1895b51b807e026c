Namespace SNMP
	''' <summary>Progress of the search: the address range being searched.</summary>
	Public Class StatusUpdateEventArgs
		Inherits EventArgs

		Public Property StatusString As String
	End Class
End Namespace
