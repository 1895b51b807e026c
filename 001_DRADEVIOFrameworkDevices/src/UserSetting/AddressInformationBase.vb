' Holds the type of an address chosen on the user list screen. AddressInformationBaseList collects
' these for ApplicationEditorBase.AddressRegistration.
Namespace UserSetting

''' <summary>
''' アドレス情報の基底クラス
''' </summary>
Public Class AddressInformationBase

#Region "メンバー変数"

    ''' <summary>
    ''' New instances start as fax addresses (FaxType, value 0).
    ''' </summary>
    Private aType As Framework.Devices.UserSetting.AddressTypes = Framework.Devices.UserSetting.AddressTypes.FaxType

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' ユーザー一覧スクリーンで選択されたアドレス情報を取得/設定します。
    ''' </summary>
    Public Property AddressType() As Framework.Devices.UserSetting.AddressTypes
        Get
            Return aType
        End Get
        Set(ByVal value As Framework.Devices.UserSetting.AddressTypes)
            aType = value
        End Set
    End Property

#End Region

End Class
End Namespace
