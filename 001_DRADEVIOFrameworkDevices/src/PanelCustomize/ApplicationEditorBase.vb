Namespace PanelCustomize
''' <summary>
''' アプリケーション操作の基底クラス
''' </summary>
Public MustInherit Class ApplicationEditorBase

#Region "メソッド"

    ''' <summary>
    ''' アドレスの新規登録を行います。
    ''' </summary>
    ''' <param name="addrList">登録するアドレス情報一覧</param>
    ''' <returns>失敗した場合のステータスを返します。</returns>
    Public MustOverride Function AddressRegistration(ByVal addrList As Framework.Devices.UserSetting.AddressInformationBaseList) As OpenApiResultBase

    ''' <summary>
    ''' 指定されたアプリケーションインデックスのアプリケーション情報を削除します。
    ''' </summary>
    ''' <param name="index">対象のインデックス</param>
    Public Sub Delete(ByVal index As Integer)
        ' Delete, GetAll, GetApplication and Save only forward to the protected overrides, so any
        ' checks on index, type or Nothing belong in each subclass.
        delApp(index)
    End Sub

    ''' <summary>
    ''' 指定されたアプリケーションインデックスのアプリケーション情報を削除します。
    ''' </summary>
    ''' <param name="index">対象のインデックス</param>
    ''' <remarks>当メソッドをオーバーライドする必要があります。</remarks>
    Protected MustOverride Sub delApp(ByVal index As Integer)

    ''' <summary>
    ''' このクラスの実装上保持しているすべてのアプリケーション情報を取得します。
    ''' </summary>
    ''' <param name="appType">取得するアプリケーションのタイプ</param>
    ''' <returns>取得されたアプリケーション情報</returns>
    Public Function GetAll(ByVal appType As Framework.Devices.PanelCustomize.ApplicationTypes) As System.Collections.CollectionBase
        ' The getAllApp override decides which concrete collection type is returned.
        Return getAllApp(appType)
    End Function

    ''' <summary>
    ''' このクラスの実装上保持しているすべてのアプリケーション情報を取得します。
    ''' </summary>
    ''' <param name="appType">取得するアプリケーションのタイプ</param>
    ''' <returns>取得されたアプリケーション情報</returns>
    ''' <remarks>当メソッドをオーバーライドする必要があります。</remarks>
    Protected MustOverride Function getAllApp(ByVal appType As Framework.Devices.PanelCustomize.ApplicationTypes) As System.Collections.CollectionBase

    ''' <summary>
    ''' パネルに表示されるアプリケーション情報を取得します。
    ''' </summary>
    ''' <param name="index">取得するアプリケーションのインデックス</param>
    ''' <returns>取得されたアプリケーション情報</returns>
    Public Function GetApplication(ByVal index As Integer) As ApplicationBasicInformation
        ' No range check is made here. What an out-of-range index does depends on getApp.
        Return getApp(index)
    End Function

    ''' <summary>
    ''' パネルに表示されるアプリケーション情報を取得します。
    ''' </summary>
    ''' <param name="index">取得するアプリケーションのインデックス</param>
    ''' <returns>取得されたアプリケーション情報</returns>
    ''' <remarks>当メソッドをオーバーライドする必要があります。</remarks>
    Protected MustOverride Function getApp(ByVal index As Integer) As ApplicationBasicInformation

    ''' <summary>
    ''' パネルに表示される複数チェックされたアプリケーション情報を取得します。
    ''' </summary>
    ''' <param name="startIndex">取得する開始インデックス</param>
    ''' <param name="endIndex">取得する終了インデックス</param>
    ''' <returns>取得されたアプリケーション情報</returns>
    Public MustOverride Function GetApplicationList(ByVal startIndex As Integer, ByVal endIndex As Integer) As System.Collections.CollectionBase

    ''' <summary>
    ''' アプリケーション情報を保存します。
    ''' </summary>
    ''' <param name="app">保存するアプリケーション情報</param>
    ''' <param name="condition">保存条件</param>
    ''' <returns>戻り値は失敗した位置を返します。</returns>
    Public Function Save(ByVal app As ApplicationBasicInformation, ByVal condition As ISaveCondition) As Integer
        ' The value from saveApp is passed back unchanged. Its meaning as a failure position is
        ' set by the override.
        Return saveApp(app, condition)
    End Function

    ''' <summary>
    ''' アプリケーション情報を保存します。
    ''' </summary>
    ''' <param name="app">保存するアプリケーション情報</param>
    ''' <param name="condition">保存条件</param>
    ''' <returns>戻り値は失敗した位置を返します。</returns>
    ''' <remarks>当メソッドをオーバーライドする必要があります。</remarks>
    Protected MustOverride Function saveApp(ByVal app As ApplicationBasicInformation, ByVal condition As ISaveCondition) As Integer

    ''' <summary>
    ''' アプリケーション情報のコレクションを保存します。
    ''' </summary>
    ''' <param name="apps">保存するアプリケーション情報のコレクション</param>
    ''' <param name="condition">保存条件</param>
    ''' <param name="initList">dispose時に戻す内容</param>
    Public MustOverride Sub SaveAll(ByVal apps As System.Collections.CollectionBase, ByVal condition As ISaveCondition, ByVal initList As System.Collections.CollectionBase)

#End Region

End Class

End Namespace
