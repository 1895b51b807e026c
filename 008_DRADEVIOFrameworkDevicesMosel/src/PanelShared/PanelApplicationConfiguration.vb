' Configuration for a panel application: a button name, an integer default fax setting and
' registration information. The registration information is created with the instance, so it is
' non-null until replaced.
Namespace PanelShared


Public Class PanelApplicationConfiguration : Implements IConfiguration


    Private name As String = ""
    Public Property ButtonName() As String
        Get
            Return name
        End Get
        Set(ByVal Value As String)
            name = Value
        End Set
    End Property


    ''' <summary>
    ''' A plain integer that defaults to 0; nothing here checks its range.
    ''' </summary>
    Private defFax As Integer = 0
    Public Property DefaultFaxSetting() As Integer
        Get
            Return defFax
        End Get
        Set(ByVal Value As Integer)
            defFax = Value
        End Set
    End Property


    Private regiInfo As New ApplicationRegistInformation
    Public Property RegistInformation() As ApplicationRegistInformation
        Get
            Return regiInfo
        End Get
        Set(ByVal Value As ApplicationRegistInformation)
            regiInfo = Value
        End Set
    End Property

End Class

End Namespace
