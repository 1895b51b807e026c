' Typed list of panel application entries (ApplicationBasicInformation) built on CollectionBase,
' which keeps items in insertion order.
Imports system.Collections.CollectionBase

Namespace PanelCustomize

''' <summary>
''' パネルアプリケーション情報の基底クラスのコレクション
''' </summary>
Public Class ApplicationBaseList
    Inherits CollectionBase

#Region "メソッド"

    ''' <summary>
    ''' アプリケーションを末尾に追加します。
    ''' </summary>
    ''' <param name="item">対象となるアプリケーション</param>
    Public Function Add(ByVal item As ApplicationBasicInformation) As Integer
        ' Returns the index of the added entry. CollectionBase rejects Nothing.
        Return List.Add(item)
    End Function

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' パネルファンクションが提示するアプリケーション一覧を取得します。
    ''' </summary>
    ''' <param name="index">取得するアプリケーションインデックス</param>
    Default Public Property item(ByVal index As Integer) As ApplicationBasicInformation
        Get
            ' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException, and the setter
            ' replaces the entry in place.
            Return List.Item(index)
        End Get
        Set(ByVal value As ApplicationBasicInformation)
            List.Item(index) = value
        End Set
    End Property

#End Region

End Class

End Namespace
