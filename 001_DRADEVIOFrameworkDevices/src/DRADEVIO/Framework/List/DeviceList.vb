' Typed list of DeviceBaseInformation built on CollectionBase. Its Clone builds a new list from
' each element's own Clone.
Imports DRADEVIO.Framework.Devices
Imports system.Collections.CollectionBase

Namespace Global.DRADEVIO.Framework.List

''' <summary>
''' デバイス情報コレクション
''' </summary>
Public Class DeviceList
    Inherits CollectionBase
    Implements ICloneable

#Region "メソッド"

    ''' <summary>
    ''' アプリケーションを末尾に追加します。
    ''' </summary>
    ''' <param name="item">対象となるアプリケーション</param>
    Public Function Add(ByVal item As Framework.Devices.DeviceBaseInformation) As Integer
        ' Returns the index of the new element, for example 0 for the first Add. CollectionBase
        ' rejects Nothing.
        Return List.Add(item)
    End Function

    ''' <summary>
    ''' Calls Clone on each element in index order, so the copy keeps the same order and count. An
    ''' empty list gives an empty new list.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        Dim ret As Object
        Dim newList As New DeviceList
        Dim i As Integer = 0
        For i = 0 To Count - 1
            newList.Add(Item(i).Clone)
        Next
        ret = newList
        Return ret
    End Function

#End Region

#Region "プロパティ"

    ''' <summary>
    ''' アプリケーション一覧を取得します。
    ''' </summary>
    ''' <param name="index">取得するアプリケーションインデックス</param>
    Default Public Property Item(ByVal index As Integer) As Framework.Devices.DeviceBaseInformation
        Get
            ' index must be 0 to Count - 1, otherwise ArgumentOutOfRangeException is thrown.
            Return List.Item(index)
        End Get
        Set(ByVal value As Framework.Devices.DeviceBaseInformation)
            List.Item(index) = value
        End Set
    End Property

#End Region

#Region "コンストラクタ"

    Public Sub New()
    End Sub

#End Region

End Class

End Namespace
