' Pairs two ApplicationInformation values for one application, the state it was first loaded in
' and the state after editing. Both properties simply get and set their private fields, with no
' checks and no notice when a value changes.
Imports DRADEVIO.Framework.Devices.Mosel.PanelApplications
Namespace Device.Applications
    Public Class ApplicationDataPack
        '初期状態のアプリ
        Private initApp As ApplicationInformation
        '編集後のアプリ
        Private editApp As ApplicationInformation

        Public Property InitAppData() As ApplicationInformation
            Get
                Return initApp
            End Get
            Set(ByVal value As ApplicationInformation)
                initApp = value
            End Set
        End Property

        Public Property EditAppData() As ApplicationInformation
            Get
                Return editApp
            End Get
            Set(ByVal value As ApplicationInformation)
                editApp = value
            End Set
        End Property

    End Class
End Namespace
