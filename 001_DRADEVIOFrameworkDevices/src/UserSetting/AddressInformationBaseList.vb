' Typed list of AddressInformationBase built on CollectionBase.
' ApplicationEditorBase.AddressRegistration takes it as the addresses to register.
Imports System.Collections.CollectionBase

Namespace UserSetting

''' <summary>
''' アドレス情報コレクション
''' </summary>
Public Class AddressInformationBaseList
    Inherits CollectionBase

#Region "メソッド"

    ''' <summary>
    ''' アドレス情報を末尾に追加します。
    ''' </summary>
    ''' <param name="item">対象となるアドレス情報</param>
    Public Function Add(ByVal item As AddressInformationBase) As Integer
        ' Returns the index the item was placed at. CollectionBase rejects Nothing.
        Return List.Add(item)
    End Function

#End Region


#Region "プロパティ"

    ''' <summary>
    ''' アドレス情報一覧を取得します。
    ''' </summary>
    ''' <param name="index">取得するインデックス</param>
    Default Public Property Item(ByVal index As Integer) As AddressInformationBase
        Get
            ' An index outside 0 to Count - 1 throws ArgumentOutOfRangeException.
            Return List.Item(index)
        End Get
        Set(ByVal value As AddressInformationBase)
            List.Item(index) = value
        End Set
    End Property

#End Region

End Class

End Namespace
