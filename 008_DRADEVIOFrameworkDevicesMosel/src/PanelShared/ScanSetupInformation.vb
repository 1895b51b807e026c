' Scan setup data: a resolution and a colour mode, each with an enabled flag, layered on the file
' format, format flag and data status from SetupInformationBase. Equality follows the base
' template: the base compares the file format fields, then equalImple compares these four. The
' clone is a shallow copy, and every field is an enum or a Boolean, so the copy is independent.
Imports DRADEVIO.Framework.Devices.ApplicationData
Imports DRADEVIO.Framework.Devices.ScanSetting


Namespace PanelShared


Public Class ScanSetupInformation : Inherits SetupInformationBase


#Region "override Method/property"

    ''' <summary>
    ''' For example, two setups that match everywhere except ColorModeEnabled, False against True,
    ''' pass the colour mode check and fail at the second test.
    ''' </summary>
    Protected Overrides Function equalImple(ByVal setup As SetupInformationBase) As Boolean

        With CType(setup, ScanSetupInformation)
            If Not .ColorMode.Equals(Me.ColorMode) Then
                Return False
            End If
            If Not .ColorModeEnabled.Equals(Me.ColorModeEnabled) Then
                Return False
            End If
            If Not .Resolution.Equals(Me.Resolution) Then
                Return False
            End If
            If Not .ResolutionEnabled.Equals(Me.ResolutionEnabled) Then
                Return False
            End If
        End With
        Return True
    End Function

    Protected Overrides Function getCloneInstance() As SetupInformationBase
        Dim ret As ScanSetupInformation

        ret = CType(Me.MemberwiseClone, ScanSetupInformation)
        Return ret
    End Function

#End Region

#Region "Property"

    Private reso As ScanSetting.ScanSetupResolutionTypes = ScanSetting.ScanSetupResolutionTypes.Detail
    Public Property Resolution() As ScanSetting.ScanSetupResolutionTypes
        Get
            Return reso
        End Get
        Set(ByVal Value As ScanSetting.ScanSetupResolutionTypes)
            reso = Value
        End Set
    End Property

    Private resEnab As Boolean = False
    Public Property ResolutionEnabled() As Boolean
        Get
            Return resEnab
        End Get
        Set(ByVal Value As Boolean)
            resEnab = Value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to GrayScale with ColorModeEnabled False; Resolution likewise starts at Detail with
    ''' its flag False.
    ''' </summary>
    Private color As ScanSetting.ColorModeTypes = ScanSetting.ColorModeTypes.GrayScale
    Public Property ColorMode() As ScanSetting.ColorModeTypes
        Get
            Return color
        End Get
        Set(ByVal Value As ScanSetting.ColorModeTypes)
            color = Value
        End Set
    End Property

    Private colEnab As Boolean = False
    Public Property ColorModeEnabled() As Boolean
        Get
            Return colEnab
        End Get
        Set(ByVal Value As Boolean)
            colEnab = Value
        End Set
    End Property


#End Region

End Class

End Namespace
