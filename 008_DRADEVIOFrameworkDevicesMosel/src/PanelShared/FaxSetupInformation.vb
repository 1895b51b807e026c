' Fax setup data: a resolution and its enabled flag, added to the file format, file format flag
' and data status from SetupInformationBase. It supplies the two hooks the base needs: a
' comparison of its own fields and a shallow clone.
Imports DRADEVIO.Framework.Devices.ScanSetting


Namespace PanelShared


Public Class FaxSetupInformation : Inherits SetupInformationBase


#Region "override Method/property"

    ''' <summary>
    ''' The base Equals has already compared FileFormat and FileFormatEnabled before it calls this.
    ''' </summary>
    Protected Overrides Function equalImple(ByVal setup As SetupInformationBase) As Boolean

        With CType(setup, FaxSetupInformation)
            If Not .Resolution.Equals(Me.Resolution) Then
                Return False
            End If
            If Not .ResolutionEnabled.Equals(Me.ResolutionEnabled) Then
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' MemberwiseClone also copies the base fields, so the clone keeps DataStatus and FileFormat.
    ''' </summary>
    Protected Overrides Function getCloneInstance() As SetupInformationBase
        Dim ret As FaxSetupInformation

        ret = CType(Me.MemberwiseClone, FaxSetupInformation)
        Return ret
    End Function

#End Region

#Region "Property"

    Private reso As ScanSetting.FaxSetupResolutionTypes = ScanSetting.FaxSetupResolutionTypes.Detail
    Public Property Resolution() As ScanSetting.FaxSetupResolutionTypes
        Get
            Return reso
        End Get
        Set(ByVal Value As ScanSetting.FaxSetupResolutionTypes)
            reso = Value
        End Set
    End Property

    Private enab As Boolean = False
    Public Property ResolutionEnabled() As Boolean
        Get
            Return enab
        End Get
        Set(ByVal Value As Boolean)
            enab = Value
        End Set
    End Property

#End Region

End Class

End Namespace
