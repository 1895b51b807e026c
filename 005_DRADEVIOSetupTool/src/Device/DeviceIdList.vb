' Keeps DeviceId objects in a CollectionBase-backed list whose Add and indexer take and return
' DeviceId, while Count, RemoveAt and Clear come from the base class; Clone builds a second list
' of copied elements.
Option Explicit On
Option Strict On
Imports System.Collections
Namespace Device

    ''' <summary>
    ''' デバイス情報をまとめて管理する為のクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class DeviceIdList
        Inherits System.Collections.CollectionBase

        ''' <summary>
        ''' リストに追加する為の関数．
        ''' </summary>
        ''' <param name="item">追加するデバイスID</param>
        ''' <remarks></remarks>
        Public Function Add(ByVal item As DeviceId) As Integer
            ' CollectionBase rejects Nothing with ArgumentNullException, and the result is the
            ' zero-based index of the new entry.
            Return List.Add(item)
        End Function

        ''' <summary>
        ''' ListにあるDeviceIdオブジェクトを複製する.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Clone() As DeviceIdList
            Dim copyInstance As New DeviceIdList()

            Dim i As Integer = 0
            For i = 0 To List.Count - 1 Step 1
                ' Clone returns the base type, hence the cast; copies keep the same order, so
                ' index i matches in both lists.
                copyInstance.Add(CType(Me.Item(i).Clone(), DeviceId))
            Next

            Return copyInstance
        End Function

        ''' <summary>インデクサー</summary>
        Default Public Property Item(ByVal index As Integer) As DeviceId
            Get
                Return CType(List.Item(index), DeviceId)
            End Get
            Set(ByVal value As DeviceId)
                List.Item(index) = value
            End Set
        End Property
    End Class
End Namespace
