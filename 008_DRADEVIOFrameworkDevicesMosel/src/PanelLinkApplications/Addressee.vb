' Holds one addressee record: a numeric id, a name, a flag for its own scan settings, and fax and
' scan setup objects. Both setup objects are created with the instance, so they are non-null until
' a caller assigns Nothing. Their setters keep the passed reference, so an object shared between
' owners changes for every owner when edited through one of them.
Imports DRADEVIO.Framework.Devices.Mosel.PanelShared.FaxSetupInformation
Imports DRADEVIO.Framework.Devices.Mosel.PanelShared
Namespace PanelLinkApplications


Public Class Addressee


#Region "Property"

    Private m_id As Integer = 0
    Public Property Id() As Integer
        Get
            Return Me.m_id
        End Get
        Set(ByVal Value As Integer)
            Me.m_id = Value
        End Set
    End Property


    Private m_name As String = ""
    Public Property Name() As String
        Get
            Return Me.m_name
        End Get
        Set(ByVal Value As String)
            Me.m_name = Value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to False, and nothing in this class links the flag to the contents of ScanSetting.
    ''' </summary>
    Private hasScan As Boolean = False
    Public Property HasOwnScanSetting() As Boolean
        Get
            Return hasScan
        End Get
        Set(ByVal Value As Boolean)
            hasScan = Value
        End Set
    End Property

    Private fax As New FaxSetupInformation
    Public Property FaxSetting() As FaxSetupInformation
        Get
            Return fax
        End Get
        Set(ByVal Value As FaxSetupInformation)
            fax = Value
        End Set
    End Property

    Private scan As New ScanSetupInformation
    Public Property ScanSetting() As ScanSetupInformation
        Get
            Return scan
        End Get
        Set(ByVal Value As ScanSetupInformation)
            scan = Value
        End Set
    End Property

#End Region


End Class

End Namespace
