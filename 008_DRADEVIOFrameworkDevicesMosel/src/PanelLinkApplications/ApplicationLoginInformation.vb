' Holds the settings for logging an application in to a device: login type, id, password, target
' address, a password-only flag and a port. It offers a typed Clone on top of ICloneable and a
' field-by-field Equals. All six fields are strings, Booleans, an enum or a Long, so a memberwise
' copy is fully independent of its source.
Imports DRADEVIO.Framework.Devices

Namespace PanelLinkApplications

Public Class ApplicationLoginInformation
    Implements ICloneable


 #Region "Property"

    Private logType As FromDeviceLoginTypes = FromDeviceLoginTypes.Cidm
    Public Property LoginType() As FromDeviceLoginTypes
        Get
            Return logType
        End Get
        Set(ByVal Value As FromDeviceLoginTypes)
            logType = Value
        End Set
    End Property


    Private logId As String = ""
    Public Property LoginId() As String
        Get
            Return logId
        End Get
        Set(ByVal Value As String)
            logId = Value
        End Set
    End Property


    Private pass As String = ""
    Public Property Password() As String
        Get
            Return pass
        End Get
        Set(ByVal Value As String)
            pass = Value
        End Set
    End Property


    Private addr As String = ""
    Public Property TargetAddress() As String
        Get
            Return addr
        End Get
        Set(ByVal Value As String)
            addr = Value
        End Set
    End Property


    Private usePass As Boolean = False
    Public Property UsePasswordOnly() As Boolean
        Get
            Return usePass
        End Get
        Set(ByVal Value As Boolean)
            usePass = Value
        End Set
    End Property


    ''' <summary>
    ''' Stored as a Long with a default of 0; no range check is applied.
    ''' </summary>
    Private num As Long = 0
    Public Property Port() As Long
        Get
            Return num
        End Get
        Set(ByVal Value As Long)
            num = Value
        End Set
    End Property

#End Region


#Region "Method"

    ''' <summary>
    ''' Implements ICloneable.Clone under a different name so that the public Clone can return the
    ''' typed result.
    ''' </summary>
    Public Function CloneSetting() As Object Implements System.ICloneable.Clone
        Return Me.MemberwiseClone()
    End Function

    Public Function Clone() As ApplicationLoginInformation
        Return CType(Me.CloneSetting, ApplicationLoginInformation)
    End Function


    ''' <summary>
    ''' Compares all six properties and returns False at the first difference. It is a separate
    ''' method that takes this type, not an override of Object.Equals(Object), so hash-based
    ''' collections and calls through an Object reference still use reference equality.
    ''' </summary>
    Public Function Equals(ByVal login As ApplicationLoginInformation) As Boolean
        With login
            If Not .LoginId.Equals(Me.LoginId) Then
                Return False
            End If
            If Not .LoginType.Equals(Me.LoginType) Then
                Return False
            End If
            If Not .Password.Equals(Me.Password) Then
                Return False
            End If
            If Not .Port.Equals(Me.Port) Then
                Return False
            End If
            If Not .TargetAddress.Equals(Me.TargetAddress) Then
                Return False
            End If
            If Not .UsePasswordOnly.Equals(Me.UsePasswordOnly) Then
                Return False
            End If
        End With
        Return True
    End Function

#End Region

End Class

End Namespace
