Imports DRADEVIO.Framework.Devices.Mosel
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Imports DRADEVIO.Framework.Devices.Mosel.PanelShared
Imports DRADEVIO.Framework.Devices.ScanSetting
Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool.View
Imports DRADEVIO.SetupTool.View.ApplicationSetting.ScanSetting

Namespace Device.Applications
    ''' <summary>
    ''' Maps a scan list item to the panel that edits its setting; it keeps no state, so one
    ''' instance can serve any number of calls.
    ''' </summary>
    Public Class ScanDataController

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Each call makes a new panel. Any ScanItemType not listed returns Nothing, so check the
        ''' result before using it. A Nothing scanInfo throws NullReferenceException.
        ''' </summary>
        Public Function GetScanItemPanel(ByVal scanInfo As ScanItemInformation) As ScanItemPanelBase

            ' Starting from Nothing is what lets a type with no matching Case fall through to the
            ' final Return as Nothing.
            Dim pnl As ScanItemPanelBase = Nothing
            ' Example: a ScanItemType of Sharpness gives a new SharpnessPanel, and an item whose
            ' type was never set gives a ResolutionPanel.
            Select Case scanInfo.ScanItemType
                Case ScanSettingType.Resolution
                    pnl = New ResolutionPanel
                Case ScanSettingType.FileType
                    pnl = New FileTypePanel
                Case ScanSettingType.ImageQuality
                    ' ImageQuality is served by ImageTypePanel. A new ScanSettingType needs its
                    ' own Case here, or it yields Nothing.
                    pnl = New ImageTypePanel
                Case ScanSettingType.Sharpness
                    pnl = New SharpnessPanel
                Case ScanSettingType.GroundAdjust
                    pnl = New GroundAdjustPanel
                Case ScanSettingType.DirectionMode
                    pnl = New DirectionModePanel
            End Select
            Return pnl
        End Function

    End Class

    ''' <summary>
    ''' Records which scan setting a list item stands for, on top of what ListItemInformationBase
    ''' carries.
    ''' </summary>
    Public Class ScanItemInformation
        Inherits ListItemInformationBase

        ''' <summary>
        ''' Defaults to Resolution until ScanItemType is set.
        ''' </summary>
        Private type As ScanSettingType = ScanSettingType.Resolution

        Public Property ScanItemType() As ScanSettingType
            Get
                Return type
            End Get
            Set(ByVal value As ScanSettingType)
                ' Any enum value is stored unchecked, and GetScanItemPanel returns Nothing for one
                ' without a Case.
                type = value
            End Set
        End Property

    End Class

End Namespace
