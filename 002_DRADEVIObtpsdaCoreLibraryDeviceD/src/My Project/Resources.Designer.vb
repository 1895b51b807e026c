Namespace My.Resources
    ''' <summary>
    ''' The strings of Resources.resx (embedded as DeviceDiscoveryLib.Resources). The project's
    ''' MyResources import names this same module.
    ''' </summary>
    <Global.Microsoft.VisualBasic.HideModuleName()> _
    Friend Module Resources
        Private resourceMan As Global.System.Resources.ResourceManager

        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If resourceMan Is Nothing Then
                    resourceMan = New Global.System.Resources.ResourceManager("DRADEVIO.bt.psda.Core.Library.DeviceDiscoveryLib.Resources", GetType(Resources).Assembly)
                End If
                Return resourceMan
            End Get
        End Property

        Friend ReadOnly Property COLUMN_NAME_SEARCHMODE() As String
            Get
                Return ResourceManager.GetString("COLUMN_NAME_SEARCHMODE")
            End Get
        End Property

        Friend ReadOnly Property COLUMN_NAME_SEARCHADDRESS() As String
            Get
                Return ResourceManager.GetString("COLUMN_NAME_SEARCHADDRESS")
            End Get
        End Property

        Friend ReadOnly Property COMMON_MESSAGE_CONFIRMDELETE() As String
            Get
                Return ResourceManager.GetString("COMMON_MESSAGE_CONFIRMDELETE")
            End Get
        End Property

        Friend ReadOnly Property ERROR_NOINPUT() As String
            Get
                Return ResourceManager.GetString("ERROR_NOINPUT")
            End Get
        End Property

        Friend ReadOnly Property ERROR_IPADDRESS() As String
            Get
                Return ResourceManager.GetString("ERROR_IPADDRESS")
            End Get
        End Property

        Friend ReadOnly Property ERROR_SUBNETMASK() As String
            Get
                Return ResourceManager.GetString("ERROR_SUBNETMASK")
            End Get
        End Property

        Friend ReadOnly Property ERROR_STRLEN() As String
            Get
                Return ResourceManager.GetString("ERROR_STRLEN")
            End Get
        End Property

        Friend ReadOnly Property ERROR_NUMERIC() As String
            Get
                Return ResourceManager.GetString("ERROR_NUMERIC")
            End Get
        End Property

        Friend ReadOnly Property ERROR_NUMERICRANGE() As String
            Get
                Return ResourceManager.GetString("ERROR_NUMERICRANGE")
            End Get
        End Property

        Friend ReadOnly Property ERROR_INPUT() As String
            Get
                Return ResourceManager.GetString("ERROR_INPUT")
            End Get
        End Property

        Friend ReadOnly Property ERROR_DUPLICATE() As String
            Get
                Return ResourceManager.GetString("ERROR_DUPLICATE")
            End Get
        End Property
    End Module
End Namespace
