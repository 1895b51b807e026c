' Records one device log folder: its name, whether the user has ticked it, and the index of the
' FTP server it belongs to.
Namespace View.Wizard.LogManagementWizard
Public Class DeviceFolderData

    Private name As String = ""

    Private selected As Boolean = False
    Private index As Integer = 0

    Public Property DeviceFolderName() As String
        Get
            Return Me.name
        End Get
        Set(ByVal Value As String)
            Me.name = Value
        End Set
    End Property

    Public Property IsSelected() As Boolean
        Get
            Return Me.selected
        End Get
        Set(ByVal Value As Boolean)
            Me.selected = Value
        End Set
    End Property

    ''' <summary>
    ''' Used as a position in the wizard's server list when a server name is shown for this folder.
    ''' </summary>
    Public Property ServerIndex() As Integer
        Get
            Return Me.index
        End Get
        Set(ByVal Value As Integer)
            Me.index = Value
        End Set
    End Property

End Class
End Namespace
